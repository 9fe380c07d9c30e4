<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCreateErrorReport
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
        Me.LblExplain = New System.Windows.Forms.Label()
        Me.LblName = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.LblExtra = New System.Windows.Forms.Label()
        Me.TxtExtra = New System.Windows.Forms.TextBox()
        Me.BtnSend = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblExplain
        '
        Me.LblExplain.Location = New System.Drawing.Point(12, 12)
        Me.LblExplain.Name = "LblExplain"
        Me.LblExplain.Size = New System.Drawing.Size(400, 45)
        Me.LblExplain.Text = My.Resources.CommonLanguage.ErrorReportExplain
        '
        'LblName
        '
        Me.LblName.Location = New System.Drawing.Point(12, 66)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(90, 20)
        Me.LblName.Text = My.Resources.CommonLanguage.ErrorReportName
        '
        'TxtName
        '
        Me.TxtName.Location = New System.Drawing.Point(108, 63)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(304, 20)
        Me.TxtName.TabIndex = 0
        '
        'LblEmail
        '
        Me.LblEmail.Location = New System.Drawing.Point(12, 92)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(90, 20)
        Me.LblEmail.Text = My.Resources.CommonLanguage.ErrorReportEmail
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(108, 89)
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(304, 20)
        Me.TxtEmail.TabIndex = 1
        '
        'LblExtra
        '
        Me.LblExtra.Location = New System.Drawing.Point(12, 120)
        Me.LblExtra.Name = "LblExtra"
        Me.LblExtra.Size = New System.Drawing.Size(400, 20)
        Me.LblExtra.Text = My.Resources.CommonLanguage.ErrorReportExtra
        '
        'TxtExtra
        '
        Me.TxtExtra.Location = New System.Drawing.Point(12, 143)
        Me.TxtExtra.Multiline = True
        Me.TxtExtra.Name = "TxtExtra"
        Me.TxtExtra.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtExtra.Size = New System.Drawing.Size(400, 110)
        Me.TxtExtra.TabIndex = 2
        '
        'BtnSend
        '
        Me.BtnSend.Location = New System.Drawing.Point(246, 263)
        Me.BtnSend.Name = "BtnSend"
        Me.BtnSend.Size = New System.Drawing.Size(80, 25)
        Me.BtnSend.TabIndex = 3
        Me.BtnSend.Text = My.Resources.CommonLanguage.ErrorReportSend
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(332, 263)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(80, 25)
        Me.BtnCancel.TabIndex = 4
        Me.BtnCancel.Text = My.Resources.CommonLanguage.ErrorReportCancel
        '
        'FrmCreateErrorReport
        '
        Me.AcceptButton = Me.BtnSend
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(424, 300)
        Me.Controls.Add(Me.LblExplain)
        Me.Controls.Add(Me.LblName)
        Me.Controls.Add(Me.TxtName)
        Me.Controls.Add(Me.LblEmail)
        Me.Controls.Add(Me.TxtEmail)
        Me.Controls.Add(Me.LblExtra)
        Me.Controls.Add(Me.TxtExtra)
        Me.Controls.Add(Me.BtnSend)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCreateErrorReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = My.Resources.CommonLanguage.ErrorReportTitle
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblExplain As System.Windows.Forms.Label
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents LblExtra As System.Windows.Forms.Label
    Friend WithEvents TxtExtra As System.Windows.Forms.TextBox
    Friend WithEvents BtnSend As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
