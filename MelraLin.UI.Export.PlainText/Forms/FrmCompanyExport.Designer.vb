Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCompanyExport
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.ChkAllEmails = New System.Windows.Forms.CheckBox()
        Me.ChkIncludeComments = New System.Windows.Forms.CheckBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblDescription
        '
        Me.LblDescription.Location = New System.Drawing.Point(12, 12)
        Me.LblDescription.Name = "LblDescription"
        Me.LblDescription.Size = New System.Drawing.Size(296, 32)
        Me.LblDescription.Text = "Each company gets a text file with its company and contact data. Also add:"
        '
        'ChkAllEmails
        '
        Me.ChkAllEmails.AutoSize = True
        Me.ChkAllEmails.Location = New System.Drawing.Point(24, 50)
        Me.ChkAllEmails.Name = "ChkAllEmails"
        Me.ChkAllEmails.Text = "All e-mails"
        '
        'ChkIncludeComments
        '
        Me.ChkIncludeComments.AutoSize = True
        Me.ChkIncludeComments.Location = New System.Drawing.Point(24, 74)
        Me.ChkIncludeComments.Name = "ChkIncludeComments"
        Me.ChkIncludeComments.Text = "Comment"
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(152, 106)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(75, 23)
        Me.BtnOk.Text = "OK"
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(233, 106)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.Text = "Cancel"
        '
        'FrmCompanyExport
        '
        Me.AcceptButton = Me.BtnOk
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(320, 141)
        Me.Controls.Add(Me.LblDescription)
        Me.Controls.Add(Me.ChkAllEmails)
        Me.Controls.Add(Me.ChkIncludeComments)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCompanyExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export companies to plain text"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents ChkAllEmails As System.Windows.Forms.CheckBox
    Friend WithEvents ChkIncludeComments As System.Windows.Forms.CheckBox
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
End Namespace
