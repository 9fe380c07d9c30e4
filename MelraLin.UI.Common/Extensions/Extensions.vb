' Extension helpers: an add that skips items the list already contains, plus formatters that
' return Nothing instead of text for a zero integer or for Date.MinValue.
Namespace Extensions
Public Module Extensions

    <Runtime.CompilerServices.Extension()>
    Public Function AddIfNotExists(Of T)(ByVal list As IList(Of T), ByVal ent As T) As Boolean

        ' Stays False when the item was already present, so the caller learns whether the list
        ' changed.
        Dim a As Boolean = False

        If Not list.Contains(ent) Then
            list.Add(ent)
            a = True
        End If

        Return a

    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function ToStringExceptZero(ByVal int As Integer) As String

        If int = 0 Or int = 0 Then
            Return Nothing
        End If

        Return int

    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function ToShortDateStringExceptNoDate(ByVal d As Date) As String

        If d = Date.MinValue Then
            Return Nothing
        End If

        Return d.ToShortDateString

    End Function

End Module
End Namespace
