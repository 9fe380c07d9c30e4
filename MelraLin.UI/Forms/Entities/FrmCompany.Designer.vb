Namespace Forms.Entities
Partial Class FrmCompany
    Inherits FrmEntity

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCompany))
        Me.TabEntityBaseGeneral = New System.Windows.Forms.TabPage()
        Me.CntCompanyGeneralEditor = New MelraLin.UI.UserControls.Edit.CompanyGeneralEditor()
        Me.TabEntityBaseContact = New System.Windows.Forms.TabPage()
        Me.CntCompanyContactEditor = New MelraLin.UI.UserControls.Edit.CompanyContactEditor()
        Me.TabEntityBaseAddresses = New System.Windows.Forms.TabPage()
        Me.CntAddressManager = New MelraLin.UI.UserControls.Managers.AddressManager()
        Me.TabEntityComment = New System.Windows.Forms.TabPage()
        Me.CntCommentEditor = New MelraLin.UI.Components.UserControls.Edit.CommentEditor()
        Me.TabEntityEmployees = New System.Windows.Forms.TabPage()
        Me.CntEmployeManager = New MelraLin.UI.UserControls.Managers.EmplyeeManager()
        Me.TabEntityTags = New System.Windows.Forms.TabPage()
        Me.CntTagEditor = New MelraLin.UI.UserControls.Edit.TagEditor()
        Me.TabEnitity.SuspendLayout()
        Me.TabEntityBaseGeneral.SuspendLayout()
        Me.TabEntityBaseContact.SuspendLayout()
        Me.TabEntityBaseAddresses.SuspendLayout()
        Me.TabEntityComment.SuspendLayout()
        Me.TabEntityEmployees.SuspendLayout()
        Me.TabEntityTags.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabEnitity
        '
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseGeneral)
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseContact)
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseAddresses)
        Me.TabEnitity.Controls.Add(Me.TabEntityEmployees)
        Me.TabEnitity.Controls.Add(Me.TabEntityTags)
        Me.TabEnitity.Controls.Add(Me.TabEntityComment)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityComment, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityTags, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityEmployees, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseAddresses, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseContact, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseGeneral, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseSummary, 0)
        resources.ApplyResources(Me.TabEntityBaseSummary, "TabEntityBaseSummary")
        '
        'TabEntityBaseGeneral
        '
        Me.TabEntityBaseGeneral.Controls.Add(Me.CntCompanyGeneralEditor)
        resources.ApplyResources(Me.TabEntityBaseGeneral, "TabEntityBaseGeneral")
        Me.TabEntityBaseGeneral.Name = "TabEntityBaseGeneral"
        Me.TabEntityBaseGeneral.UseVisualStyleBackColor = True
        '
        'CntCompanyGeneralEditor
        '
        Me.CntCompanyGeneralEditor.Company = Nothing
        resources.ApplyResources(Me.CntCompanyGeneralEditor, "CntCompanyGeneralEditor")
        Me.CntCompanyGeneralEditor.Name = "CntCompanyGeneralEditor"
        '
        'TabEntityBaseContact
        '
        Me.TabEntityBaseContact.Controls.Add(Me.CntCompanyContactEditor)
        resources.ApplyResources(Me.TabEntityBaseContact, "TabEntityBaseContact")
        Me.TabEntityBaseContact.Name = "TabEntityBaseContact"
        Me.TabEntityBaseContact.UseVisualStyleBackColor = True
        '
        'CntCompanyContactEditor
        '
        Me.CntCompanyContactEditor.Company = Nothing
        resources.ApplyResources(Me.CntCompanyContactEditor, "CntCompanyContactEditor")
        Me.CntCompanyContactEditor.Name = "CntCompanyContactEditor"
        '
        'TabEntityBaseAddresses
        '
        Me.TabEntityBaseAddresses.Controls.Add(Me.CntAddressManager)
        resources.ApplyResources(Me.TabEntityBaseAddresses, "TabEntityBaseAddresses")
        Me.TabEntityBaseAddresses.Name = "TabEntityBaseAddresses"
        Me.TabEntityBaseAddresses.UseVisualStyleBackColor = True
        '
        'CntAddressManager
        '
        resources.ApplyResources(Me.CntAddressManager, "CntAddressManager")
        Me.CntAddressManager.Entity = Nothing
        Me.CntAddressManager.Name = "CntAddressManager"
        '
        'TabEntityComment
        '
        Me.TabEntityComment.Controls.Add(Me.CntCommentEditor)
        resources.ApplyResources(Me.TabEntityComment, "TabEntityComment")
        Me.TabEntityComment.Name = "TabEntityComment"
        Me.TabEntityComment.UseVisualStyleBackColor = True
        '
        'CntCommentEditor
        '
        Me.CntCommentEditor.Comment = Nothing
        resources.ApplyResources(Me.CntCommentEditor, "CntCommentEditor")
        Me.CntCommentEditor.HideToolbar = True
        Me.CntCommentEditor.Name = "CntCommentEditor"
        Me.CntCommentEditor.ReadOnly = False
        '
        'TabEntityEmployees
        '
        Me.TabEntityEmployees.Controls.Add(Me.CntEmployeManager)
        resources.ApplyResources(Me.TabEntityEmployees, "TabEntityEmployees")
        Me.TabEntityEmployees.Name = "TabEntityEmployees"
        Me.TabEntityEmployees.UseVisualStyleBackColor = True
        '
        'CntEmployeManager
        '
        resources.ApplyResources(Me.CntEmployeManager, "CntEmployeManager")
        Me.CntEmployeManager.Entity = Nothing
        Me.CntEmployeManager.Name = "CntEmployeManager"
        '
        'TabEntityTags
        '
        Me.TabEntityTags.Controls.Add(Me.CntTagEditor)
        resources.ApplyResources(Me.TabEntityTags, "TabEntityTags")
        Me.TabEntityTags.Name = "TabEntityTags"
        Me.TabEntityTags.UseVisualStyleBackColor = True
        '
        'CntTagEditor
        '
        resources.ApplyResources(Me.CntTagEditor, "CntTagEditor")
        Me.CntTagEditor.Name = "CntTagEditor"
        Me.CntTagEditor.Tags = Nothing
        '
        'FrmCompany
        '
        resources.ApplyResources(Me, "$this")
        Me.CloneImage = CType(resources.GetObject("$this.CloneImage"), System.Drawing.Bitmap)
        Me.DeleteImage = CType(resources.GetObject("$this.DeleteImage"), System.Drawing.Bitmap)
        Me.Name = "FrmCompany"
        Me.NewImage = CType(resources.GetObject("$this.NewImage"), System.Drawing.Bitmap)
        Me.TabEnitity.ResumeLayout(False)
        Me.TabEntityBaseGeneral.ResumeLayout(False)
        Me.TabEntityBaseContact.ResumeLayout(False)
        Me.TabEntityBaseAddresses.ResumeLayout(False)
        Me.TabEntityComment.ResumeLayout(False)
        Me.TabEntityEmployees.ResumeLayout(False)
        Me.TabEntityTags.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CntCompanyGeneralEditor As MelraLin.UI.UserControls.Edit.CompanyGeneralEditor
    Friend WithEvents TabEntityBaseContact As System.Windows.Forms.TabPage
    Friend WithEvents CntCompanyContactEditor As MelraLin.UI.UserControls.Edit.CompanyContactEditor
    Friend WithEvents TabEntityBaseAddresses As System.Windows.Forms.TabPage
    Friend WithEvents CntAddressManager As MelraLin.UI.UserControls.Managers.AddressManager
    Friend WithEvents TabEntityComment As System.Windows.Forms.TabPage
    Friend WithEvents CntCommentEditor As MelraLin.UI.Components.UserControls.Edit.CommentEditor
    Friend WithEvents TabEntityEmployees As System.Windows.Forms.TabPage
    Friend WithEvents CntEmployeManager As MelraLin.UI.UserControls.Managers.EmplyeeManager
    Friend WithEvents TabEntityTags As System.Windows.Forms.TabPage
    Friend WithEvents CntTagEditor As MelraLin.UI.UserControls.Edit.TagEditor
    Friend WithEvents TabEntityBaseGeneral As System.Windows.Forms.TabPage

End Class
End Namespace
