Namespace Common

''' <summary>
''' File dialogs the export plug-ins share.
''' </summary>
Public Class DialogOperations

    ''' <summary>
    ''' Asks for an existing file matching the filter; Nothing when the user cancels.
    ''' </summary>
    Public Shared Function OpenFileDialog(ByVal filter As String, ByVal title As String) As String
        Using dlg As New Windows.Forms.OpenFileDialog With {.Filter = filter, .Title = title, .CheckFileExists = True}
            If dlg.ShowDialog() = DialogResult.OK Then
                Return dlg.FileName
            End If
        End Using
        Return Nothing
    End Function

End Class
End Namespace
