Namespace Forms.Managers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCategoryManager
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCategoryManager))
        Me.LstCategories = New System.Windows.Forms.ListView()
        Me.ClnName = New System.Windows.Forms.ColumnHeader()
        Me.ClnTimesUsed = New System.Windows.Forms.ColumnHeader()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.TlpCategory = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.TlbCategory = New System.Windows.Forms.ToolStrip()
        Me.TlbCategoryNew = New System.Windows.Forms.ToolStripButton()
        Me.TlbCategoryDelete = New System.Windows.Forms.ToolStripButton()
        Me.TlbCategorySep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbCategoryRefresh = New System.Windows.Forms.ToolStripButton()
        Me.TlbCategorySep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbCategoryRename = New System.Windows.Forms.ToolStripButton()
        Me.TlbCategoryRecolor = New System.Windows.Forms.ToolStripButton()
        Me.StaCategory = New System.Windows.Forms.StatusStrip()
        Me.StaCategorySep1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaCategoryCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaCategoryIsDirty = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TlpCategory.SuspendLayout()
        Me.TlbCategory.SuspendLayout()
        Me.StaCategory.SuspendLayout()
        Me.SuspendLayout()
        '
        'LstCategories
        '
        Me.LstCategories.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClnName, Me.ClnTimesUsed})
        resources.ApplyResources(Me.LstCategories, "LstCategories")
        Me.LstCategories.FullRowSelect = True
        Me.LstCategories.GridLines = True
        Me.LstCategories.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LstCategories.HideSelection = False
        Me.LstCategories.LabelEdit = True
        Me.LstCategories.MultiSelect = False
        Me.LstCategories.Name = "LstCategories"
        Me.LstCategories.UseCompatibleStateImageBehavior = False
        Me.LstCategories.View = System.Windows.Forms.View.Details
        '
        'ClnName
        '
        resources.ApplyResources(Me.ClnName, "ClnName")
        '
        'ClnTimesUsed
        '
        resources.ApplyResources(Me.ClnTimesUsed, "ClnTimesUsed")
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'LblDescription
        '
        resources.ApplyResources(Me.LblDescription, "LblDescription")
        Me.LblDescription.Name = "LblDescription"
        '
        'TlpCategory
        '
        resources.ApplyResources(Me.TlpCategory, "TlpCategory")
        Me.TlpCategory.Controls.Add(Me.LblDescription, 0, 0)
        Me.TlpCategory.Controls.Add(Me.LstCategories, 0, 1)
        Me.TlpCategory.Name = "TlpCategory"
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        resources.ApplyResources(Me.BtnOk, "BtnOk")
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'TlbCategory
        '
        Me.TlbCategory.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbCategory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbCategoryNew, Me.TlbCategoryDelete, Me.TlbCategorySep1, Me.TlbCategoryRefresh, Me.TlbCategorySep2, Me.TlbCategoryRename, Me.TlbCategoryRecolor})
        resources.ApplyResources(Me.TlbCategory, "TlbCategory")
        Me.TlbCategory.Name = "TlbCategory"
        '
        'TlbCategoryNew
        '
        resources.ApplyResources(Me.TlbCategoryNew, "TlbCategoryNew")
        Me.TlbCategoryNew.Name = "TlbCategoryNew"
        '
        'TlbCategoryDelete
        '
        resources.ApplyResources(Me.TlbCategoryDelete, "TlbCategoryDelete")
        Me.TlbCategoryDelete.Name = "TlbCategoryDelete"
        '
        'TlbCategorySep1
        '
        Me.TlbCategorySep1.Name = "TlbCategorySep1"
        resources.ApplyResources(Me.TlbCategorySep1, "TlbCategorySep1")
        '
        'TlbCategoryRefresh
        '
        resources.ApplyResources(Me.TlbCategoryRefresh, "TlbCategoryRefresh")
        Me.TlbCategoryRefresh.Name = "TlbCategoryRefresh"
        '
        'TlbCategorySep2
        '
        Me.TlbCategorySep2.Name = "TlbCategorySep2"
        resources.ApplyResources(Me.TlbCategorySep2, "TlbCategorySep2")
        '
        'TlbCategoryRename
        '
        resources.ApplyResources(Me.TlbCategoryRename, "TlbCategoryRename")
        Me.TlbCategoryRename.Name = "TlbCategoryRename"
        '
        'TlbCategoryRecolor
        '
        resources.ApplyResources(Me.TlbCategoryRecolor, "TlbCategoryRecolor")
        Me.TlbCategoryRecolor.Name = "TlbCategoryRecolor"
        '
        'StaCategory
        '
        Me.StaCategory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaCategorySep1, Me.StaCategoryCount, Me.StaCategoryIsDirty})
        resources.ApplyResources(Me.StaCategory, "StaCategory")
        Me.StaCategory.Name = "StaCategory"
        '
        'StaCategorySep1
        '
        Me.StaCategorySep1.Name = "StaCategorySep1"
        resources.ApplyResources(Me.StaCategorySep1, "StaCategorySep1")
        Me.StaCategorySep1.Spring = True
        '
        'StaCategoryCount
        '
        resources.ApplyResources(Me.StaCategoryCount, "StaCategoryCount")
        Me.StaCategoryCount.Name = "StaCategoryCount"
        '
        'StaCategoryIsDirty
        '
        resources.ApplyResources(Me.StaCategoryIsDirty, "StaCategoryIsDirty")
        Me.StaCategoryIsDirty.Name = "StaCategoryIsDirty"
        '
        'FrmCategoryManager
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.StaCategory)
        Me.Controls.Add(Me.TlbCategory)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.TlpCategory)
        Me.Controls.Add(Me.PicImage)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCategoryManager"
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TlpCategory.ResumeLayout(False)
        Me.TlpCategory.PerformLayout()
        Me.TlbCategory.ResumeLayout(False)
        Me.TlbCategory.PerformLayout()
        Me.StaCategory.ResumeLayout(False)
        Me.StaCategory.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LstCategories As System.Windows.Forms.ListView
    Friend WithEvents ClnName As System.Windows.Forms.ColumnHeader
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents TlpCategory As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents TlbCategory As System.Windows.Forms.ToolStrip
    Protected WithEvents TlbCategoryNew As System.Windows.Forms.ToolStripButton
    Protected WithEvents TlbCategoryDelete As System.Windows.Forms.ToolStripButton
    Protected WithEvents TlbCategorySep1 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents TlbCategoryRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbCategorySep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbCategoryRename As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbCategoryRecolor As System.Windows.Forms.ToolStripButton
    Friend WithEvents StaCategory As System.Windows.Forms.StatusStrip
    Friend WithEvents StaCategorySep1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StaCategoryCount As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents StaCategoryIsDirty As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ClnTimesUsed As System.Windows.Forms.ColumnHeader
End Class
End Namespace
