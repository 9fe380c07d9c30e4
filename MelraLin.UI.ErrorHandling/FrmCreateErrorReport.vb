''' <summary>
''' Asks for the sender's name, e-mail address and what went on, then sends the error report.
''' The dialog result is OK only when the report was sent.
''' </summary>
Friend Class FrmCreateErrorReport

    Private _ex As Exception

    Public Sub New(ex As Exception)
        InitializeComponent()

        _ex = ex
    End Sub

    Private Sub BtnSend_Click(sender As System.Object, e As System.EventArgs) Handles BtnSend.Click
        ' A failure is shown by SendErrorByHttp itself; the form stays open for another try.
        If New HttpSend().SendErrorByHttp(_ex, TxtName.Text, TxtEmail.Text, TxtExtra.Text) Then
            MessageBox.Show(My.Resources.CommonLanguage.ErrorReportSent, Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
