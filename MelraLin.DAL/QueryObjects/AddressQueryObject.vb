' Query object for the [Addresses] table. It supplies the select list and qualifies criterion and
' sort field names with the table name. It also adds two lookups that fetch the addresses linked
' to a given contact or company through their map tables. Both lookups replace the extra join and
' the whole criteria list, keep the current sort, and hand the object to the DAL to fill.
Imports MelraLin.DAL.EntityDALs
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Query


Namespace QueryObjects

    ''' <summary>
    ''' Holds Critirea and add's them to a SQL Command.
    ''' Defines the Object for the Query.
    ''' </summary>
    Public Class AddressQueryObject
        Inherits MelraLin.DAL.QueryObjects.BaseQueryObject(Of Address)

        Public Sub New()
            MyBase.New()
            Me.Tablename = "[Addresses]"
            Me.DAL = New AddressDAL
            ' Sets the default sort. The name passes through ValidateFieldName like any other
            ' field, so the handler below can qualify it.
            Me.SortColumn(Function(x As Address) x.City)
        End Sub

        Friend Overrides Function GetJoinSQL() As System.Text.StringBuilder
            Return New Text.StringBuilder
        End Function

        Friend Overrides Function GetSelectSQL() As System.Text.StringBuilder
            Dim sql As New Text.StringBuilder
            sql.Append("[Addresses].*, ")
            ' AddressTimesUsed counts the contact and company map rows that point at each address.
            ' For example, two contacts and one company give 3.
            sql.Append("(SELECT count(*) FROM ContactAddressMap WHERE [Addresses].AddressId = ContactAddressMap.AddressId ) + (SELECT count(*) FROM CompanyAddressMap WHERE [Addresses].AddressId = CompanyAddressMap.AddressId ) AS AddressTimesUsed ")
            Return sql
        End Function

        ''' <summary>
        ''' Qualifies field names so they stay unambiguous once map tables are joined. Id becomes
        ''' [Addresses].AddressId, Street becomes [Addresses].Street, and a name that already starts
        ''' with [Addresses] is left unchanged.
        ''' </summary>
        Private Sub HandleOnCritireaAdded(ByVal sender As Object, ByRef e As Domain.Query.CritireaFieldEventArgs) Handles Me.OnCritireaAdded
            'custom implementations
            If e.Field = "Id" Then
                e.Field = "[Addresses].AddressId"
            ElseIf Not e.Field.StartsWith("[Addresses]") Then
                e.Field = "[Addresses]." & e.Field
            End If
        End Sub

        ''' <summary>
        ''' Uses Query Object to get entity
        ''' </summary>
        Public Function GetEntitiesByContact(ByVal ent As Contact) As IEntityCollection(Of Address)

            'add join
            AdditionalJoins = New Text.StringBuilder
            ' LEFT JOIN combined with the ContactId equality below keeps only addresses that have
            ' a map row for this contact; SELECT DISTINCT in the base query collapses duplicate
            ' rows.
            AdditionalJoins.Append("LEFT JOIN ContactAddressMap  ON [Addresses].AddressId = ContactAddressMap.AddressId ")

            'reset critirea.. ensure nothing else is passed in
            Me.Criterea.Clear()
            Dim c As Critirea(Of Integer) = New Critirea(Of Integer)

            ' The field is set before Add. Because it contains Map., the base list handler leaves
            ' it as written instead of prefixing [Addresses].
            c.Field("ContactAddressMap.ContactId")
            c.Operator = Operators.EQUALS
            c.SingleValue = ent.Id

            Me.Criterea.Add(c)

            Return DAL.Fill(Me)
        End Function

        ''' <summary>
        ''' Uses Query Object to get entity
        ''' </summary>
        Public Function GetEntitiesByCompany(ByVal ent As Company) As IEntityCollection(Of Address)

            'add join
            AdditionalJoins = New Text.StringBuilder
            AdditionalJoins.Append("LEFT JOIN CompanyAddressMap  ON [Addresses].AddressId = CompanyAddressMap.AddressId ")

            'reset critirea.. ensure nothing else is passed in
            Me.Criterea.Clear()
            Dim c As Critirea(Of Integer) = New Critirea(Of Integer)

            ' Same pattern as the contact lookup, filtering on the company map table instead.
            c.Field("CompanyAddressMap.CompanyId")
            c.Operator = Operators.EQUALS
            c.SingleValue = ent.Id

            Me.Criterea.Add(c)

            Return DAL.Fill(Me)
        End Function
    End Class
End Namespace
