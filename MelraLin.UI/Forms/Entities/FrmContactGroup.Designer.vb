Namespace Forms.Entities
Partial Class FrmContactGroup
    Inherits MelraLin.UI.Forms.Entities.FrmEntity

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmContactGroup))
        Me.TabEntityBaseGeneral = New System.Windows.Forms.TabPage()
        Me.CntGroupGeneralEditor = New MelraLin.UI.UserControls.Edit.GroupGeneralEditor()
        Me.TabEntityBaseTags = New System.Windows.Forms.TabPage()
        Me.CntTagEditor = New MelraLin.UI.UserControls.Edit.TagEditor()
        Me.GbxTags = New System.Windows.Forms.GroupBox()
        Me.ChkEnableTagFilter = New System.Windows.Forms.CheckBox()
        Me.TabEntityBaseQuery = New System.Windows.Forms.TabPage()
        Me.CntColumnEditor = New MelraLin.UI.UserControls.Edit.ColumnEditor()
        Me.CntSortEditor = New MelraLin.UI.UserControls.Edit.SortEditor()
        Me.GbxView = New System.Windows.Forms.GroupBox()
        Me.ChkEnableCustomView = New System.Windows.Forms.CheckBox()
        Me.TabEntityBaseRules = New System.Windows.Forms.TabPage()
        Me.CntCriteriaManager = New MelraLin.UI.UserControls.Managers.CriteriaManager()
        Me.GbxRules = New System.Windows.Forms.GroupBox()
        Me.ChkEnableRules = New System.Windows.Forms.CheckBox()
        Me.TabEntityCategories = New System.Windows.Forms.TabPage()
        Me.CntCategoryEditor = New MelraLin.UI.UserControls.Edit.CategoryEditor()
        Me.GbxCategories = New System.Windows.Forms.GroupBox()
        Me.ChkEnableCategoryFilter = New System.Windows.Forms.CheckBox()
        Me.TabEnitity.SuspendLayout()
        Me.TabEntityBaseGeneral.SuspendLayout()
        Me.TabEntityBaseTags.SuspendLayout()
        Me.GbxTags.SuspendLayout()
        Me.TabEntityBaseQuery.SuspendLayout()
        Me.GbxView.SuspendLayout()
        Me.TabEntityBaseRules.SuspendLayout()
        Me.GbxRules.SuspendLayout()
        Me.TabEntityCategories.SuspendLayout()
        Me.GbxCategories.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabEnitity
        '
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseGeneral)
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseQuery)
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseRules)
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseTags)
        Me.TabEnitity.Controls.Add(Me.TabEntityCategories)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityCategories, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseTags, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseRules, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseQuery, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseGeneral, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseSummary, 0)
        resources.ApplyResources(Me.TabEntityBaseSummary, "TabEntityBaseSummary")
        '
        'TabEntityBaseGeneral
        '
        Me.TabEntityBaseGeneral.Controls.Add(Me.CntGroupGeneralEditor)
        resources.ApplyResources(Me.TabEntityBaseGeneral, "TabEntityBaseGeneral")
        Me.TabEntityBaseGeneral.Name = "TabEntityBaseGeneral"
        Me.TabEntityBaseGeneral.UseVisualStyleBackColor = True
        '
        'CntGroupGeneralEditor
        '
        resources.ApplyResources(Me.CntGroupGeneralEditor, "CntGroupGeneralEditor")
        Me.CntGroupGeneralEditor.Group = Nothing
        Me.CntGroupGeneralEditor.Name = "CntGroupGeneralEditor"
        '
        'TabEntityBaseTags
        '
        Me.TabEntityBaseTags.Controls.Add(Me.CntTagEditor)
        Me.TabEntityBaseTags.Controls.Add(Me.GbxTags)
        resources.ApplyResources(Me.TabEntityBaseTags, "TabEntityBaseTags")
        Me.TabEntityBaseTags.Name = "TabEntityBaseTags"
        Me.TabEntityBaseTags.UseVisualStyleBackColor = True
        '
        'CntTagEditor
        '
        resources.ApplyResources(Me.CntTagEditor, "CntTagEditor")
        Me.CntTagEditor.Name = "CntTagEditor"
        Me.CntTagEditor.Tags = Nothing
        '
        'GbxTags
        '
        Me.GbxTags.Controls.Add(Me.ChkEnableTagFilter)
        resources.ApplyResources(Me.GbxTags, "GbxTags")
        Me.GbxTags.Name = "GbxTags"
        Me.GbxTags.TabStop = False
        '
        'ChkEnableTagFilter
        '
        resources.ApplyResources(Me.ChkEnableTagFilter, "ChkEnableTagFilter")
        Me.ChkEnableTagFilter.Name = "ChkEnableTagFilter"
        Me.ChkEnableTagFilter.UseVisualStyleBackColor = True
        '
        'TabEntityBaseQuery
        '
        Me.TabEntityBaseQuery.Controls.Add(Me.CntColumnEditor)
        Me.TabEntityBaseQuery.Controls.Add(Me.CntSortEditor)
        Me.TabEntityBaseQuery.Controls.Add(Me.GbxView)
        resources.ApplyResources(Me.TabEntityBaseQuery, "TabEntityBaseQuery")
        Me.TabEntityBaseQuery.Name = "TabEntityBaseQuery"
        Me.TabEntityBaseQuery.UseVisualStyleBackColor = True
        '
        'CntColumnEditor
        '
        Me.CntColumnEditor.Columns = Nothing
        resources.ApplyResources(Me.CntColumnEditor, "CntColumnEditor")
        Me.CntColumnEditor.EntityType = MelraLin.UI.UserControls.Edit.ColumnEditor.SupportedEntities.Contact
        Me.CntColumnEditor.Image = CType(resources.GetObject("CntColumnEditor.Image"), System.Drawing.Image)
        Me.CntColumnEditor.Name = "CntColumnEditor"
        Me.CntColumnEditor.SortColumn = Nothing
        Me.CntColumnEditor.SortOrder = System.ComponentModel.ListSortDirection.Ascending
        '
        'CntSortEditor
        '
        Me.CntSortEditor.Columnable = Nothing
        resources.ApplyResources(Me.CntSortEditor, "CntSortEditor")
        Me.CntSortEditor.Name = "CntSortEditor"
        '
        'GbxView
        '
        Me.GbxView.Controls.Add(Me.ChkEnableCustomView)
        resources.ApplyResources(Me.GbxView, "GbxView")
        Me.GbxView.Name = "GbxView"
        Me.GbxView.TabStop = False
        '
        'ChkEnableCustomView
        '
        resources.ApplyResources(Me.ChkEnableCustomView, "ChkEnableCustomView")
        Me.ChkEnableCustomView.Name = "ChkEnableCustomView"
        Me.ChkEnableCustomView.UseVisualStyleBackColor = True
        '
        'TabEntityBaseRules
        '
        Me.TabEntityBaseRules.Controls.Add(Me.CntCriteriaManager)
        Me.TabEntityBaseRules.Controls.Add(Me.GbxRules)
        resources.ApplyResources(Me.TabEntityBaseRules, "TabEntityBaseRules")
        Me.TabEntityBaseRules.Name = "TabEntityBaseRules"
        Me.TabEntityBaseRules.UseVisualStyleBackColor = True
        '
        'CntCriteriaManager
        '
        resources.ApplyResources(Me.CntCriteriaManager, "CntCriteriaManager")
        Me.CntCriteriaManager.EntityGroup = Nothing
        Me.CntCriteriaManager.EntityType = MelraLin.UI.UserControls.Managers.CriteriaManager.EntityTypes.Contact
        Me.CntCriteriaManager.Name = "CntCriteriaManager"
        '
        'GbxRules
        '
        Me.GbxRules.Controls.Add(Me.ChkEnableRules)
        resources.ApplyResources(Me.GbxRules, "GbxRules")
        Me.GbxRules.Name = "GbxRules"
        Me.GbxRules.TabStop = False
        '
        'ChkEnableRules
        '
        resources.ApplyResources(Me.ChkEnableRules, "ChkEnableRules")
        Me.ChkEnableRules.Name = "ChkEnableRules"
        Me.ChkEnableRules.UseVisualStyleBackColor = True
        '
        'TabEntityCategories
        '
        Me.TabEntityCategories.Controls.Add(Me.CntCategoryEditor)
        Me.TabEntityCategories.Controls.Add(Me.GbxCategories)
        resources.ApplyResources(Me.TabEntityCategories, "TabEntityCategories")
        Me.TabEntityCategories.Name = "TabEntityCategories"
        Me.TabEntityCategories.UseVisualStyleBackColor = True
        '
        'CntCategoryEditor
        '
        Me.CntCategoryEditor.Categories = Nothing
        resources.ApplyResources(Me.CntCategoryEditor, "CntCategoryEditor")
        Me.CntCategoryEditor.Name = "CntCategoryEditor"
        '
        'GbxCategories
        '
        Me.GbxCategories.Controls.Add(Me.ChkEnableCategoryFilter)
        resources.ApplyResources(Me.GbxCategories, "GbxCategories")
        Me.GbxCategories.Name = "GbxCategories"
        Me.GbxCategories.TabStop = False
        '
        'ChkEnableCategoryFilter
        '
        resources.ApplyResources(Me.ChkEnableCategoryFilter, "ChkEnableCategoryFilter")
        Me.ChkEnableCategoryFilter.Name = "ChkEnableCategoryFilter"
        Me.ChkEnableCategoryFilter.UseVisualStyleBackColor = True
        '
        'FrmContactGroup
        '
        Me.AllowClone = False
        Me.AllowDelete = False
        Me.AllowNew = False
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmContactGroup"
        Me.TabEnitity.ResumeLayout(False)
        Me.TabEntityBaseGeneral.ResumeLayout(False)
        Me.TabEntityBaseTags.ResumeLayout(False)
        Me.GbxTags.ResumeLayout(False)
        Me.GbxTags.PerformLayout()
        Me.TabEntityBaseQuery.ResumeLayout(False)
        Me.GbxView.ResumeLayout(False)
        Me.GbxView.PerformLayout()
        Me.TabEntityBaseRules.ResumeLayout(False)
        Me.GbxRules.ResumeLayout(False)
        Me.GbxRules.PerformLayout()
        Me.TabEntityCategories.ResumeLayout(False)
        Me.GbxCategories.ResumeLayout(False)
        Me.GbxCategories.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CntGroupGeneralEditor As MelraLin.UI.UserControls.Edit.GroupGeneralEditor
    Friend WithEvents TabEntityBaseTags As System.Windows.Forms.TabPage
    Friend WithEvents CntTagEditor As MelraLin.UI.UserControls.Edit.TagEditor
    Friend WithEvents TabEntityBaseQuery As System.Windows.Forms.TabPage
    Friend WithEvents GbxView As System.Windows.Forms.GroupBox
    Friend WithEvents ChkEnableCustomView As System.Windows.Forms.CheckBox
    Friend WithEvents TabEntityBaseRules As System.Windows.Forms.TabPage
    Friend WithEvents GbxRules As System.Windows.Forms.GroupBox
    Friend WithEvents ChkEnableRules As System.Windows.Forms.CheckBox
    Friend WithEvents GbxTags As System.Windows.Forms.GroupBox
    Friend WithEvents ChkEnableTagFilter As System.Windows.Forms.CheckBox
    Friend WithEvents CntCriteriaManager As MelraLin.UI.UserControls.Managers.CriteriaManager
    Friend WithEvents TabEntityCategories As System.Windows.Forms.TabPage
    Friend WithEvents GbxCategories As System.Windows.Forms.GroupBox
    Friend WithEvents ChkEnableCategoryFilter As System.Windows.Forms.CheckBox
    Friend WithEvents CntCategoryEditor As MelraLin.UI.UserControls.Edit.CategoryEditor
    Friend WithEvents CntColumnEditor As MelraLin.UI.UserControls.Edit.ColumnEditor
    Friend WithEvents CntSortEditor As MelraLin.UI.UserControls.Edit.SortEditor
    Friend WithEvents TabEntityBaseGeneral As System.Windows.Forms.TabPage
End Class
End Namespace
