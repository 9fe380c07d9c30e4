Namespace Common

''' <summary>
''' File and folder steps the export plug-ins share.
''' </summary>
Public Class FileOperations

    ''' <summary>
    ''' Opens a written file with the program the system associates with it.
    ''' </summary>
    Public Shared Sub OpenFile(ByVal path As String)
        MelraLin.UI.Common.Extern.Launcher.Open(path)
    End Sub

    ''' <summary>
    ''' Shows a folder in the system's file browser.
    ''' </summary>
    Public Shared Sub OpenDirectory(ByVal path As String)
        MelraLin.UI.Common.Extern.Launcher.Open(path)
    End Sub

    ''' <summary>
    ''' Asks for a folder; Nothing when the user cancels.
    ''' </summary>
    Public Shared Function GetFolderPath() As String
        Using dlg As New FolderBrowserDialog With {.ShowNewFolderButton = True}
            If dlg.ShowDialog() = DialogResult.OK Then
                Return dlg.SelectedPath
            End If
        End Using
        Return Nothing
    End Function

End Class
End Namespace
