Namespace Forms.Dialogs
''' <summary>
''' The program's name, version and copyright.
''' </summary>
Public Class FrmAbout
    Inherits Form

    ''' <summary>
    ''' Builds the whole dialog in code, with three labels and a single button.
    ''' </summary>
    Public Sub New()
        Me.Text = My.Resources.CommonLanguage.AboutTitle
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        ' The OK button fits inside this area with a 12-pixel margin: its right edge is 270 + 78 =
        ' 348, and its bottom is 112 + 26 = 138.
        Me.ClientSize = New Size(360, 150)

        Dim lblName As New Label With {.Text = "Adressen Programma Pro", .Font = New Font(Me.Font.FontFamily, 14, FontStyle.Bold), .AutoSize = True, .Location = New Point(12, 15)}
        ' The AboutVersion resource is used as a format string that receives the assembly version.
        Dim lblVersion As New Label With {.Text = String.Format(My.Resources.CommonLanguage.AboutVersion, My.Application.Info.Version), .AutoSize = True, .Location = New Point(14, 55)}
        Dim lblCopyright As New Label With {.Text = My.Application.Info.Copyright, .AutoSize = True, .Location = New Point(14, 78)}
        Dim btnOk As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(270, 112), .Size = New Size(78, 26)}
        Me.Controls.AddRange(New Control() {lblName, lblVersion, lblCopyright, btnOk})
        ' Accept and cancel both use the same button, so Enter and Escape close the dialog with
        ' OK.
        Me.AcceptButton = btnOk
        Me.CancelButton = btnOk
    End Sub

End Class
End Namespace
