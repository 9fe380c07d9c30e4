Namespace Groups

    Public Class GroupCollection
        Inherits List(Of Group)

        ''' <summary>
        ''' Collects the m_ID of each group in list order. Unsaved groups contribute 0, and an empty
        ''' collection gives an empty list.
        ''' </summary>
        Public Function GetIdList() As List(Of Integer)
            Dim MySelf As GroupCollection = Me

            Dim IdLst As New List(Of Integer)

            For Each _Group As Group In MySelf
                IdLst.Add(_Group.m_ID)
            Next

            Return IdLst

        End Function

    End Class

End Namespace
