Namespace Helpers
Public Class HelperValidator

    ''' <summary>
    ''' Trim string, empty string or null become null.
    ''' </summary>
    ''' <param name="str">string to process</param>
    ''' <returns>null or trimmed string</returns>
    Public Shared Function FilterAndTrimIsNullOrEmpty(ByVal str As String) As String
        ' Whitespace-only input also becomes Nothing: "  " gives Nothing and " ab " gives "ab".
        If String.IsNullOrWhiteSpace(str) Then
            Return Nothing
        Else
            Return str.Trim
        End If
    End Function

End Class
End Namespace
