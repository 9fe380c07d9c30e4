''' <summary>
''' Dialog that shows one caught exception. The constructor picks the icon and summary text from the
''' fatal flag, shows either the given message or the exception's own, and fills a text box with the
''' message and stack trace. The stored exception is passed to the report form when the send button
''' is pressed. The send button's enabled state then follows that form's result.
''' </summary>
Friend Class FrmError
    ''' <summary>
    ''' Exception.
    ''' </summary>
    Private _ex As Exception

    ''' <summary>
    ''' Constructor.
    ''' </summary>
    ''' <param name="ex">Exception.</param>
    ''' <param name="message">Message.</param>
    ''' <param name="isFatal">Is fatal.</param>
    Public Sub New(ex As Exception, message As String, isFatal As Boolean)
        InitializeComponent()

        _ex = ex

        If isFatal Then
            PicImage.Image = System.Drawing.SystemIcons.[Error].ToBitmap()
            LblExplain1.Text += Space(1) + My.Resources.CommonLanguage.ErrorApplicationWillBeClosed
        Else
            PicImage.Image = System.Drawing.SystemIcons.Exclamation.ToBitmap()
        End If

        ' In VB, comparing a String with = Nothing also matches an empty string, so both a null
        ' and an empty message fall back to the exception's own text.
        If message = Nothing Then
            LblMessage.Text = ex.Message
        Else
            LblMessage.Text = message
        End If

        Dim sb As New System.Text.StringBuilder()

        sb.Append(My.Resources.CommonLanguage.ErrorMessage & vbCrLf)
        sb.Append(ex.Message & vbCrLf & vbCrLf)

        sb.Append(My.Resources.CommonLanguage.ErrorStackTrace & vbCrLf)
        sb.Append(ex.StackTrace & vbCrLf)

        TxtStack.Text = sb.ToString()
    End Sub

    ''' <summary>
    ''' Button ok click.
    ''' </summary>
    ''' <param name="sender">Sender.</param>
    ''' <param name="e">Event.</param>
    Private Sub BtnOk_Click(sender As System.Object, e As System.EventArgs) Handles BtnOk.Click
        Close()
    End Sub

    ''' <summary>
    ''' Button send click.
    ''' </summary>
    ''' <param name="sender">Sender.</param>
    ''' <param name="e">Event.</param>
    Private Sub BtnSend_Click(sender As System.Object, e As System.EventArgs) Handles BtnSend.Click
        Using frmCer = New FrmCreateErrorReport(_ex)
            frmCer.ShowDialog()

            ' Disabling the button after an OK result stops the same report from being sent twice;
            ' any other result leaves sending available.
            If (frmCer.DialogResult = Windows.Forms.DialogResult.OK) Then
                BtnSend.Enabled = False
            Else
                BtnSend.Enabled = True
            End If
        End Using
    End Sub
End Class
