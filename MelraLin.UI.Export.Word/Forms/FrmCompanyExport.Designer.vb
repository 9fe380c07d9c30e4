Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCompanyExport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCompanyExport))
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.TlpLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ChkAllEmails = New System.Windows.Forms.CheckBox()
        Me.ChkIncludeComments = New System.Windows.Forms.CheckBox()
        Me.ChkIncludeHeaderFooter = New System.Windows.Forms.CheckBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TlpLayout.SuspendLayout()
        Me.SuspendLayout()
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
        'TlpLayout
        '
        resources.ApplyResources(Me.TlpLayout, "TlpLayout")
        Me.TlpLayout.Controls.Add(Me.ChkAllEmails, 0, 0)
        Me.TlpLayout.Controls.Add(Me.ChkIncludeComments, 0, 1)
        Me.TlpLayout.Controls.Add(Me.ChkIncludeHeaderFooter, 0, 3)
        Me.TlpLayout.Name = "TlpLayout"
        '
        'ChkAllEmails
        '
        resources.ApplyResources(Me.ChkAllEmails, "ChkAllEmails")
        Me.TlpLayout.SetColumnSpan(Me.ChkAllEmails, 2)
        Me.ChkAllEmails.Name = "ChkAllEmails"
        Me.ChkAllEmails.UseVisualStyleBackColor = True
        '
        'ChkIncludeComments
        '
        resources.ApplyResources(Me.ChkIncludeComments, "ChkIncludeComments")
        Me.TlpLayout.SetColumnSpan(Me.ChkIncludeComments, 2)
        Me.ChkIncludeComments.Name = "ChkIncludeComments"
        Me.ChkIncludeComments.UseVisualStyleBackColor = True
        '
        'ChkIncludeHeaderFooter
        '
        resources.ApplyResources(Me.ChkIncludeHeaderFooter, "ChkIncludeHeaderFooter")
        Me.TlpLayout.SetColumnSpan(Me.ChkIncludeHeaderFooter, 2)
        Me.ChkIncludeHeaderFooter.Name = "ChkIncludeHeaderFooter"
        Me.ChkIncludeHeaderFooter.UseVisualStyleBackColor = True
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
        'FrmCompanyExport
        '
        Me.AcceptButton = Me.BtnOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.TlpLayout)
        Me.Controls.Add(Me.LblDescription)
        Me.Controls.Add(Me.PicImage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCompanyExport"
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TlpLayout.ResumeLayout(False)
        Me.TlpLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents TlpLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ChkAllEmails As System.Windows.Forms.CheckBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents ChkIncludeComments As System.Windows.Forms.CheckBox
    Friend WithEvents ChkIncludeHeaderFooter As System.Windows.Forms.CheckBox
End Class
End Namespace
