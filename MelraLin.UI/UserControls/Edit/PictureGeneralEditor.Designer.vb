Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PictureGeneralEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PictureGeneralEditor))
        Me.GbxImage = New System.Windows.Forms.GroupBox()
        Me.TlpEmail = New System.Windows.Forms.TableLayoutPanel()
        Me.LblName = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.GbxImage.SuspendLayout()
        Me.TlpEmail.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbxImage
        '
        resources.ApplyResources(Me.GbxImage, "GbxImage")
        Me.GbxImage.Controls.Add(Me.TlpEmail)
        Me.GbxImage.Controls.Add(Me.PicImage)
        Me.GbxImage.Name = "GbxImage"
        Me.GbxImage.TabStop = False
        '
        'TlpEmail
        '
        resources.ApplyResources(Me.TlpEmail, "TlpEmail")
        Me.TlpEmail.Controls.Add(Me.LblName, 0, 0)
        Me.TlpEmail.Controls.Add(Me.TxtName, 1, 0)
        Me.TlpEmail.Name = "TlpEmail"
        '
        'LblName
        '
        resources.ApplyResources(Me.LblName, "LblName")
        Me.LblName.Name = "LblName"
        '
        'TxtName
        '
        resources.ApplyResources(Me.TxtName, "TxtName")
        Me.TxtName.Name = "TxtName"
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'PictureGeneralEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxImage)
        Me.Name = "PictureGeneralEditor"
        Me.GbxImage.ResumeLayout(False)
        Me.TlpEmail.ResumeLayout(False)
        Me.TlpEmail.PerformLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxImage As GroupBox
    Friend WithEvents PicImage As PictureBox
    Friend WithEvents TlpEmail As TableLayoutPanel
    Friend WithEvents LblName As Label
    Friend WithEvents TxtName As TextBox
End Class
End Namespace
