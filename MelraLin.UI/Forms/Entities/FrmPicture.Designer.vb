Namespace Forms.Entities
Partial Class FrmPicture
    Inherits FrmEntity

    Friend WithEvents TlbEntityBaseEditPicture As System.Windows.Forms.ToolStripButton
    Friend WithEvents StaEntityBaseTimesUsed As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CntPictureGeneralEditor As UI.UserControls.Edit.PictureGeneralEditor
    Friend WithEvents TabEntityBasePicture As System.Windows.Forms.TabPage
    Friend WithEvents CntPicturePictureEditor As UI.UserControls.Edit.PicturePictureEditor
    Friend WithEvents TabEntityBaseGeneral As System.Windows.Forms.TabPage

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPicture))
        Me.TabEntityBaseGeneral = New System.Windows.Forms.TabPage()
        Me.CntPictureGeneralEditor = New UI.UserControls.Edit.PictureGeneralEditor()
        Me.TabEntityBasePicture = New System.Windows.Forms.TabPage()
        Me.CntPicturePictureEditor = New UI.UserControls.Edit.PicturePictureEditor()
        Me.TabEnitity.SuspendLayout()
        Me.TabEntityBaseGeneral.SuspendLayout()
        Me.TabEntityBasePicture.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabEnitity
        '
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseGeneral)
        Me.TabEnitity.Controls.Add(Me.TabEntityBasePicture)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBasePicture, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseGeneral, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseSummary, 0)
        '
        'TabEntityBaseSummary
        '
        resources.ApplyResources(Me.TabEntityBaseSummary, "TabEntityBaseSummary")
        '
        'TabEntityBaseGeneral
        '
        Me.TabEntityBaseGeneral.Controls.Add(Me.CntPictureGeneralEditor)
        resources.ApplyResources(Me.TabEntityBaseGeneral, "TabEntityBaseGeneral")
        Me.TabEntityBaseGeneral.Name = "TabEntityBaseGeneral"
        Me.TabEntityBaseGeneral.UseVisualStyleBackColor = True
        '
        'CntPictureGeneralEditor
        '
        resources.ApplyResources(Me.CntPictureGeneralEditor, "CntPictureGeneralEditor")
        Me.CntPictureGeneralEditor.Name = "CntPictureGeneralEditor"
        Me.CntPictureGeneralEditor.Picture = Nothing
        '
        'TabEntityBasePicture
        '
        Me.TabEntityBasePicture.Controls.Add(Me.CntPicturePictureEditor)
        resources.ApplyResources(Me.TabEntityBasePicture, "TabEntityBasePicture")
        Me.TabEntityBasePicture.Name = "TabEntityBasePicture"
        Me.TabEntityBasePicture.UseVisualStyleBackColor = True
        '
        'CntPicturePictureEditor
        '
        Me.CntPicturePictureEditor.AllowDrop = True
        resources.ApplyResources(Me.CntPicturePictureEditor, "CntPicturePictureEditor")
        Me.CntPicturePictureEditor.Name = "CntPicturePictureEditor"
        Me.CntPicturePictureEditor.Picture = Nothing
        '
        'FrmPicture
        '
        resources.ApplyResources(Me, "$this")
        Me.DeleteImage = CType(resources.GetObject("$this.DeleteImage"), System.Drawing.Bitmap)
        Me.Name = "FrmPicture"
        Me.NewImage = CType(resources.GetObject("$this.NewImage"), System.Drawing.Bitmap)
        Me.TabEnitity.ResumeLayout(False)
        Me.TabEntityBaseGeneral.ResumeLayout(False)
        Me.TabEntityBasePicture.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
End Namespace
