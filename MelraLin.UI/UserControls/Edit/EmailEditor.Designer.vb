Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager =
                New System.ComponentModel.ComponentResourceManager(GetType(EmailEditor))
        Me.GbxEmail = New System.Windows.Forms.GroupBox()
        Me.TlpEmail = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.GbxEmail.SuspendLayout()
        Me.TlpEmail.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbxEmail
        '
        resources.ApplyResources(Me.GbxEmail, "GbxEmail")
        Me.GbxEmail.Controls.Add(Me.TlpEmail)
        Me.GbxEmail.Controls.Add(Me.PicImage)
        Me.GbxEmail.Name = "GbxEmail"
        Me.GbxEmail.TabStop = False
        '
        'TlpEmail
        '
        resources.ApplyResources(Me.TlpEmail, "TlpEmail")
        Me.TlpEmail.Controls.Add(Me.TxtEmail, 1, 0)
        Me.TlpEmail.Controls.Add(Me.LblEmail, 0, 0)
        Me.TlpEmail.Controls.Add(Me.LblDescription, 0, 1)
        Me.TlpEmail.Controls.Add(Me.TxtDescription, 1, 1)
        Me.TlpEmail.Name = "TlpEmail"
        '
        'TxtEmail
        '
        resources.ApplyResources(Me.TxtEmail, "TxtEmail")
        Me.TxtEmail.MaximumSize = New System.Drawing.Size(200, 0)
        Me.TxtEmail.Name = "TxtEmail"
        '
        'LblEmail
        '
        resources.ApplyResources(Me.LblEmail, "LblEmail")
        Me.LblEmail.Name = "LblEmail"
        '
        'LblDescription
        '
        resources.ApplyResources(Me.LblDescription, "LblDescription")
        Me.LblDescription.Name = "LblDescription"
        '
        'TxtDescription
        '
        resources.ApplyResources(Me.TxtDescription, "TxtDescription")
        Me.TlpEmail.SetColumnSpan(Me.TxtDescription, 2)
        Me.TxtDescription.Name = "TxtDescription"
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'EmailEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxEmail)
        Me.Name = "EmailEditor"
        Me.GbxEmail.ResumeLayout(False)
        Me.TlpEmail.ResumeLayout(False)
        Me.TlpEmail.PerformLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxEmail As System.Windows.Forms.GroupBox
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents TlpEmail As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents TxtDescription As System.Windows.Forms.TextBox
End Class
End Namespace
