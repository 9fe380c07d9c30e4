' Extension methods shared across the domain: resolving a column's alias from its
' ColumnTypeAttribute, substring search with a chosen comparison, adding or replacing an entity in
' a collection, projecting entities to their Ids, and checking whether a column list holds a given
' field.
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums

Namespace Extensions

    Public Module Extensions

        <Runtime.CompilerServices.Extension>
        Public Function GetAliasFor(ByVal cln As EntityColumns) As EntityColumns
            ' Reads the ColumnTypeAttribute on the enum member named by cln and takes the first
            ' element of the attribute array, so every member passed in must carry that attribute.
            ' An unset SourceColumn yields the enum's zero value through GetValueOrDefault.
            Return DirectCast(cln.GetType().GetMember(cln.ToString())(0).GetCustomAttributes(GetType(Attributes.ColumnTypeAttribute), False)(0), Attributes.ColumnTypeAttribute).SourceColumn.GetValueOrDefault
        End Function


        <Runtime.CompilerServices.Extension>
        Public Function Contains(ByVal source As String, ByVal toCheck As String, ByVal comp As StringComparison) As Boolean
            ' The caller picks the comparison: "Contact".Contains("TACT",
            ' StringComparison.OrdinalIgnoreCase) is True, and an empty toCheck always matches.
            Return source.IndexOf(toCheck, comp) >= 0
        End Function

        <System.Runtime.CompilerServices.Extension()>
        Function AddIfNotExists(Of T As EntityBase)(ByVal list As IEntityCollection(Of T), ByVal ent As T) As Boolean
            Dim rtnValue As Boolean = False
            If Not list.Contains(ent) Then
                list.Add(ent)
                rtnValue = True
            Else
                list.Item(list.IndexOf(ent)) = ent
            End If
            Return rtnValue
        End Function

        <System.Runtime.CompilerServices.Extension()>
        Function ToIdList(Of T As EntityBase)(ByVal list As IEnumerable(Of T)) As IEnumerable(Of Integer)
            ' Builds the list at once, so later changes to the source are not reflected; unsaved
            ' entities contribute Id 0.
            Dim rtnValue As New List(Of Integer)
            For Each ent As T In list
                rtnValue.Add(ent.Id)
            Next
            Return rtnValue
        End Function

        <System.Runtime.CompilerServices.Extension()>
        Public Function ContainsField(ByVal list As IEntityCollection(Of EntityColumn), ByVal field As EntityColumns) As Boolean
            ' Linear scan that compares each column's Field with the requested enum value.
            For Each col In list
                If col.Field = field Then Return True
            Next
            Return False
        End Function

    End Module

End Namespace
