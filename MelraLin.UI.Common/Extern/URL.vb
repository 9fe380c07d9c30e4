Imports MelraLin.UI.Common.My.Resources

Namespace Extern

Public Class URL

    Public Property AskConfirmation As Boolean = False

    Public Sub New()
    End Sub

    Public Sub New(askConfirmation As Boolean)
        Me.AskConfirmation = askConfirmation
    End Sub

    ''' <summary> 
    ''' The externUrl() method opens a <c>URL</c> with your default browser 
    ''' </summary> 
    Public Sub externUrl(ByVal URL As String)

        ' Any failure is shown in a message box, not rethrown.
        Try
            ' check if something to open
            If URL Is Nothing OrElse URL.Trim = String.Empty Then
                ' Empty or whitespace input opens nothing and shows no prompt.
                Exit Sub
            End If

            ' Ask to open the default browser (if required)
            If AskConfirmation = False OrElse MessageBox.Show(String.Concat(UrlVisit, vbCrLf + vbCrLf, URL), CommonLanguage.Information, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                ' Built the URL-String
                If Not URL.Trim.ToLower.StartsWith("http://") And Not URL.Trim.ToLower.StartsWith("https://") Then
                    URL = "http://" & URL
                End If

                ' open the default browser
                Launcher.Open(URL)

            End If

        Catch ex As Exception
            MessageBox.Show(String.Concat(UrlError, vbCrLf + vbCrLf, ex.Message), CommonLanguage.ErrorMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class

End Namespace
