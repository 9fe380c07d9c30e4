' Builds the SQL pieces for loading companies: the [Companies] row joined to its default e-mail,
' default address, tag map and category map. The address and e-mail columns are selected under
' their join aliases through AddressQueryObject and EmailQueryObject. Criterion field names
' written as entity paths (Tags, Categories, DefaultAddress..., DefaultEmail...) are rewritten
' onto those aliases or onto the [Companies] foreign keys. FormatOrderBy turns some sort fields
' into computed expressions, so the aliases used in the joins, the criterion mapping and the order
' expressions must all match.
Imports System.Text
Imports MelraLin.Domain
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Query
Imports MelraLin.DAL.EntityDALs
Imports MelraLin.DAL.BuilderDALs
Imports MelraLin.DAL.Interfaces
Imports MelraLin.DAL.DALFactory

Namespace QueryObjects
    Public Class CompanyQueryObject
        Inherits BaseQueryObject(Of Company)

#Region " Constructor "

        Public Sub New()
            Me.Tablename = "[Companies]"
            Me.DAL = New CompanyDAL
            Me.SortColumn(Function(x) x.Name)
        End Sub

#End Region

#Region " Base Overrides "

        Friend Overrides Function GetJoinSQL() As System.Text.StringBuilder
            Dim query As New StringBuilder
            query.AppendLine("LEFT JOIN Emails             AS [CompanyDefaultEmail]    ON [Companies].EmailId   = [CompanyDefaultEmail].EmailId ")
            query.AppendLine("LEFT JOIN Addresses          AS [CompanyDefaultAddress]  ON [Companies].AddressId = [CompanyDefaultAddress].AddressId ")
            ' The tag and category maps can hold several rows per company, so a company with two
            ' tags appears in two joined rows before any filtering.
            query.AppendLine("LEFT JOIN CompanyTagMap      AS [CompanyTags]            ON [Companies].CompanyId = [CompanyTags].CompanyId ")
            query.AppendLine("LEFT JOIN CompanyCategoryMap AS [CompanyCategories]      ON [Companies].CompanyId = [CompanyCategories].CompanyId ")
            Return query
        End Function

        Friend Overrides Function GetSelectSQL() As System.Text.StringBuilder
            Dim query As New StringBuilder
            Dim addressQO As New AddressQueryObject
            Dim emailQO As New EmailQueryObject
            query.Append("[Companies].*")
            query.Append(", ")
            ' The alias passed here must equal the AS name in GetJoinSQL, or the selected columns
            ' name a table that is not in the query.
            query.Append(addressQO.GetSelectSQL("CompanyDefaultAddress"))
            query.Append(", ")
            query.Append(emailQO.GetSelectSQL("CompanyDefaultEmail"))
            Return query
        End Function


        ''' <summary>
        ''' Order of the tests matters: the ".Id" tests come before the prefix tests. So
        ''' "DefaultAddress.Id" becomes the foreign key [Companies].AddressId, while
        ''' "DefaultAddress.City" becomes "CompanyDefaultAddress.City". "Tags" and "Categories" map
        ''' onto the key columns of the two map joins.
        ''' </summary>
        Private Sub HandleOnCritireaAdded(ByVal sender As Object, ByRef e As CritireaFieldEventArgs) Handles MyBase.OnCritireaAdded
            If e.Field = "Id" Then
                e.Field = "[Companies].CompanyId"
            Else
                If e.Field = "Tags" Then
                    e.Field = e.Field.Replace("Tags", "CompanyTags.TagId")
                ElseIf e.Field = "Categories" Then
                    e.Field = e.Field.Replace("Categories", "CompanyCategories.CategoryId")
                ElseIf e.Field.Contains("DefaultAddress.Id") Then
                    e.Field = "[Companies].AddressId"
                ElseIf e.Field.StartsWith("DefaultAddress") Then
                    e.Field = e.Field.Replace("DefaultAddress", "CompanyDefaultAddress")
                ElseIf e.Field.Contains("DefaultEmail.Id") Then
                    e.Field = "[Companies].EmailId"
                ElseIf e.Field.StartsWith("DefaultEmail") Then
                    e.Field = e.Field.Replace("DefaultEmail", "CompanyDefaultEmail")
                Else
                    ' A field already turned into one of the join aliases (Company...) is kept: a
                    ' group's rules pass through here again on every query.
                    If Not e.Field.StartsWith("[Companies]") AndAlso Not e.Field.StartsWith("Company") Then
                        e.Field = "[Companies]." & e.Field
                    End If
                End If
            End If

        End Sub

        ''' <summary>
        ''' Returns the ORDER BY term for a field name already rewritten by the criterion handler,
        ''' with %ORDER% standing where the sort direction goes. Fields ending in CategoryId get
        ''' Nothing instead of a term, and anything unmatched falls through to the base
        ''' implementation.
        ''' </summary>
        Friend Overrides Function FormatOrderBy(ByVal f As String, ByVal sortOrder As System.ComponentModel.ListSortDirection) As String
            If f.EndsWith("CategoryId") Then
                Return Nothing
            ElseIf f.EndsWith("Comment") Then
                ' Sorts by whether a comment is present, not by its text.
                Return "[Companies].Comment IS NOT NULL %ORDER%"
            ElseIf f.EndsWith("CompanyDefaultAddress") Then
                Return "CompanyDefaultAddress.AddressId IS NOT NULL %ORDER%"
            ElseIf f.EndsWith("CompanyDefaultEmail") Then
                Return "CompanyDefaultEmail.EmailId IS NOT NULL %ORDER%"
            ElseIf f.EndsWith("CompanyDefaultEmail.TimesUsed") Then

                ' Usage count of the default e-mail adds its uses in contact e-mail maps, company
                ' e-mail maps and jobs; for example 2 + 1 + 0 gives 3.
                Return "((SELECT count(*) FROM ContactEmailMap WHERE CompanyDefaultEmail.EmailId = ContactEmailMap.EmailId ) + " & _
                "(SELECT count(*) FROM CompanyEmailMap WHERE CompanyDefaultEmail.EmailId = CompanyEmailMap.EmailId ) + " & _
                "(SELECT count(*) FROM Jobs WHERE CompanyDefaultEmail.EmailId = Jobs.EmailId )) %ORDER%"

            ElseIf f.EndsWith("CompanyDefaultAddress.TimesUsed") Then
                ' Same idea for the default address, summed over the contact and company address
                ' maps only.
                Return "((SELECT count(*) FROM ContactAddressMap WHERE CompanyDefaultAddress.AddressId = ContactAddressMap.AddressId ) + " & _
                "(SELECT count(*) FROM CompanyAddressMap WHERE CompanyDefaultAddress.AddressId = CompanyAddressMap.AddressId )) %ORDER%"
            Else
                Return MyBase.FormatOrderBy(f, sortOrder)
            End If
        End Function

#End Region

    End Class
End Namespace
