''' <summary>
''' Shows errors to the user through FrmError, from where a report can be sent.
''' </summary>
Public Class ErrorLogging

    ''' <summary>
    ''' An unhandled exception: the error dialog tells that the program will be closed; the caller
    ''' ends the program after it.
    ''' </summary>
    Public Shared Sub ShowDialog(ByVal sender As Object, ByVal e As ApplicationServices.UnhandledExceptionEventArgs)
        Using frm As New FrmError(e.Exception, Nothing, True)
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' An error the program goes on after; the message is shown above the exception's details.
    ''' </summary>
    Public Shared Sub NonCriticalErrorMessageBox(ByVal ex As Exception, ByVal message As String)
        Using frm As New FrmError(ex, message, False)
            frm.ShowDialog()
        End Using
    End Sub

End Class
