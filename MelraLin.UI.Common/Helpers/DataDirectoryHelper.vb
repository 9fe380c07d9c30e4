' Holds a process-wide data directory that is set once: SetOrIgnore stores a path only while the
' current value is Nothing or empty.
Namespace Helpers
Public Class DataDirectoryHelper

    Private Sub New()

    End Sub

    Private Shared _DataDirectory As String = Nothing

    Public Shared ReadOnly Property DataDirectory() As String
        Get
            Return _DataDirectory
        End Get
    End Property

    Public Shared Sub SetOrIgnore(ByVal path As String)
        If DataDirectory = Nothing Then
            _DataDirectory = path
        End If
    End Sub

End Class
End Namespace
