Imports System.Runtime.InteropServices

Namespace Controls.Win32
''' <summary>
''' Sets the grey cue text a Windows edit box shows while it is empty (EM_SETCUEBANNER). Other
''' systems (Mono) have no such message, so there the call does nothing.
''' </summary>
Public NotInheritable Class CueTextProvider

    Private Const EM_SETCUEBANNER As Integer = &H1501

    <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As String) As IntPtr
    End Function

    Private Sub New()
    End Sub

    Public Shared Sub SetCueText(ByVal box As TextBox, ByVal text As String)
        If Environment.OSVersion.Platform <> PlatformID.Win32NT OrElse Type.GetType("Mono.Runtime") IsNot Nothing Then Return
        SendMessage(box.Handle, EM_SETCUEBANNER, IntPtr.Zero, text)
    End Sub

End Class
End Namespace
