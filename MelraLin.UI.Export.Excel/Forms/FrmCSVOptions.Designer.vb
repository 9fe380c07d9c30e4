Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCSVOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCSVOptions))
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.TlpLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.LblDelimiter = New System.Windows.Forms.Label()
        Me.TxtDelimiter = New System.Windows.Forms.TextBox()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.TlpLayout.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnOk
        '
        resources.ApplyResources(Me.BtnOk, "BtnOk")
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'TlpLayout
        '
        resources.ApplyResources(Me.TlpLayout, "TlpLayout")
        Me.TlpLayout.Controls.Add(Me.LblDelimiter, 0, 0)
        Me.TlpLayout.Controls.Add(Me.TxtDelimiter, 1, 0)
        Me.TlpLayout.Name = "TlpLayout"
        '
        'LblDelimiter
        '
        resources.ApplyResources(Me.LblDelimiter, "LblDelimiter")
        Me.LblDelimiter.Name = "LblDelimiter"
        '
        'TxtDelimiter
        '
        resources.ApplyResources(Me.TxtDelimiter, "TxtDelimiter")
        Me.TxtDelimiter.Name = "TxtDelimiter"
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
        'FrmCSVOptions
        '
        Me.AcceptButton = Me.BtnOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.TlpLayout)
        Me.Controls.Add(Me.LblDescription)
        Me.Controls.Add(Me.PicImage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCSVOptions"
        Me.TlpLayout.ResumeLayout(False)
        Me.TlpLayout.PerformLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents TlpLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblDelimiter As System.Windows.Forms.Label
    Friend WithEvents TxtDelimiter As System.Windows.Forms.TextBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents PicImage As PictureBox
End Class
End Namespace
