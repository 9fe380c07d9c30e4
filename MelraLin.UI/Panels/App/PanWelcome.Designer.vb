Namespace Panels.App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanWelcome
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents LblHeader As System.Windows.Forms.Label
    Friend WithEvents PanVersionConflict As System.Windows.Forms.Panel

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PanWelcome))
        Me.PanVersionConflict = New System.Windows.Forms.Panel()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.LblHeader = New System.Windows.Forms.Label()
        Me.PanVersionConflict.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanVersionConflict
        '
        Me.PanVersionConflict.Controls.Add(Me.LblDescription)
        Me.PanVersionConflict.Controls.Add(Me.PicImage)
        Me.PanVersionConflict.Controls.Add(Me.LblHeader)
        resources.ApplyResources(Me.PanVersionConflict, "PanVersionConflict")
        Me.PanVersionConflict.Name = "PanVersionConflict"
        '
        'LblDescription
        '
        resources.ApplyResources(Me.LblDescription, "LblDescription")
        Me.LblDescription.Name = "LblDescription"
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'LblHeader
        '
        resources.ApplyResources(Me.LblHeader, "LblHeader")
        Me.LblHeader.Name = "LblHeader"
        '
        'PanWelcome
        '
        resources.ApplyResources(Me, "$this")
        Me.CloseButton = False
        Me.CloseButtonVisible = False
        Me.Controls.Add(Me.PanVersionConflict)
        Me.DoubleBuffered = True
        Me.Name = "PanWelcome"
        Me.PanVersionConflict.ResumeLayout(False)
        Me.PanVersionConflict.PerformLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
