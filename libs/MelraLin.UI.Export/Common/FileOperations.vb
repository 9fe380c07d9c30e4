Namespace Common

''' <summary>
''' File and folder steps the export plug-ins share.
''' </summary>
Public Class FileOperations

    ''' <summary>
    ''' Opens a written file with the program the system associates with it.
    ''' </summary>
    Public Shared Sub OpenFile(ByVal path As String)
        Open(path)
    End Sub

    ''' <summary>
    ''' Shows a folder in the system's file browser.
    ''' </summary>
    Public Shared Sub OpenDirectory(ByVal path As String)
        Open(path)
    End Sub

    ''' <summary>
    ''' Mono's shell execute does not reach the desktop's handler, so on Linux xdg-open is asked
    ''' directly.
    ''' </summary>
    Private Shared Sub Open(ByVal path As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start(New ProcessStartInfo("xdg-open", ControlChars.Quote & path & ControlChars.Quote) With {.UseShellExecute = False})
        Else
            Process.Start(path)
        End If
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
