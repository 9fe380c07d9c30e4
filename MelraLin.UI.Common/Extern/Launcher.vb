Namespace Extern

''' <summary>
''' Opens a folder, a file, a web page or a mailto: link with the system's handler.
''' </summary>
Public Class Launcher

    ''' <summary>
    ''' Mono's shell execute does not reach the desktop's handler, so on Linux xdg-open is asked
    ''' directly.
    ''' </summary>
    Public Shared Sub Open(ByVal target As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start(New ProcessStartInfo("xdg-open", ControlChars.Quote & target & ControlChars.Quote) With {.UseShellExecute = False})
        Else
            Process.Start(target)
        End If
    End Sub

End Class

End Namespace
