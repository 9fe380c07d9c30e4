' Opens the default mail client with a mailto link built from a recipient and optional CC and BCC,
' optionally after a Yes/No prompt. AskConfirmation, set by the constructor or the property,
' decides whether that prompt appears. Any exception while building or launching the link is shown
' in an error box instead of reaching the caller.
Imports MelraLin.UI.Common.My.Resources

Namespace Extern

Public Class Mail

    Public Property AskConfirmation As Boolean = False

    Public Sub New()
    End Sub

    Public Sub New(askConfirmation As Boolean)
        Me.AskConfirmation = askConfirmation
    End Sub

    ''' <summary> 
    ''' The externSendMail() method opens a new Mail with your default Mailclient 
    ''' </summary> 
    Public Sub externSendMail(ByVal mailAddress As String, ByVal CC As String, ByVal BCC As String)

        Try
            ' check if something to open
            If (mailAddress = Nothing OrElse mailAddress.Trim = String.Empty) And (CC = Nothing OrElse CC.Trim = String.Empty) And (BCC = Nothing OrElse BCC.Trim = String.Empty) Then

                ' In VB an empty string equals Nothing, so the call ends silently when all three
                ' values are Nothing, empty or blank.
                Return

            End If

            ' Ask to open the Mailclient (if required)
            If AskConfirmation = False OrElse MessageBox.Show(String.Concat(MailVisit, vbCrLf + vbCrLf, mailAddress), CommonLanguage.Information, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                ' Built the MailString
                If mailAddress Is Nothing Then
                    ' A null recipient still gets a bare mailto: so that CC or BCC alone can open
                    ' a message.
                    mailAddress = "mailto:"
                ElseIf Not mailAddress.Trim.StartsWith("mailto:") Then
                    mailAddress = "mailto:" & mailAddress
                End If

                ' add the CC-parameter
                If CC IsNot Nothing Then
                    mailAddress = mailAddress + "?cc=" + CC
                End If

                ' add the BCC-parameter
                If BCC IsNot Nothing Then
                    ' The separator depends on whether a CC part was added: CC Nothing with BCC x
                    ' gives mailto:...?bcc=x, and both give ?cc=...&bcc=x.
                    mailAddress = mailAddress + If(CC IsNot Nothing, "&bcc=", "?bcc=") + BCC
                End If

                ' open the Mailclient
                Launcher.Open(mailAddress)

            End If

        Catch ex As Exception
            MessageBox.Show(String.Concat(MailError, vbCrLf + vbCrLf, ex.Message), MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class

End Namespace
