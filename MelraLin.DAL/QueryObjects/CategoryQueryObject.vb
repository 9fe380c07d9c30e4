' Builds the SQL pieces for loading categories from the [Categories] table, and looks up the
' categories linked to one contact, company or group. The constructor sets the table, the data
' access object and the default sort by name. The select list adds a usage count, and criterion
' field names are rewritten onto [Categories] columns. Each lookup sets one extra join and one
' equality criterion, then passes the whole object to the DAL's Fill.
Imports MelraLin.Domain
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Query
Imports MelraLin.DAL.EntityDALs
Imports System.Text

Namespace QueryObjects
    Public Class CategoryQueryObject
        Inherits BaseQueryObject(Of Category)

#Region " Constructor "

        Public Sub New()
            Me.Tablename = "[Categories]"
            Me.DAL = New CategoryDAL
            Me.SortColumn(Function(x) x.Name)
        End Sub

#End Region

#Region " Base Overrides "

        Friend Overrides Function GetJoinSQL() As System.Text.StringBuilder
            Return New StringBuilder
        End Function

        Friend Overrides Function GetSelectSQL() As System.Text.StringBuilder
            Dim query As New StringBuilder
            query.Append("[Categories].*, ")
            ' TimesUsed counts only the ContactCategoryMap rows that name this category, so links
            ' from companies or groups are not counted.
            query.Append("(SELECT count(*) FROM ContactCategoryMap WHERE [Categories].CategoryId = ContactCategoryMap.CategoryId ) AS TimesUsed ")
            Return query
        End Function

        ''' <summary>
        ''' Rewrites each criterion's field name in place through the ByRef argument. "Id" becomes
        ''' the key column, and a bare name such as "Name" becomes "[Categories].Name". A name that
        ''' already starts with "[Categories]" is left alone so it is not prefixed twice.
        ''' </summary>
        Private Sub HandleOnCritireaAdded(ByVal sender As Object, ByRef e As CritireaFieldEventArgs) Handles MyBase.OnCritireaAdded
            If e.Field = "Id" Then
                e.Field = "[Categories].CategoryId"
            Else
                If Not e.Field.StartsWith("[Categories]") Then
                    e.Field = "[Categories]." & e.Field
                End If
            End If
        End Sub

#End Region

#Region " Custom querey "

        Public Function GetEntitiesByContact(ByVal ent As Contact) As IEntityCollection(Of Category)
            ' A fresh builder replaces any join set by an earlier lookup on this object, while the
            ' criterion below is appended to Criterea. The join is LEFT, but the equality on
            ' ContactCategoryMap.ContactId still keeps only categories linked to the contact,
            ' because unmatched rows have NULL there.
            Me.AdditionalJoins = New StringBuilder
            Me.AdditionalJoins.Append("LEFT JOIN ContactCategoryMap  ON [Categories].CategoryId = ContactCategoryMap.CategoryId ")
            Dim crit As New Critirea(Of Integer)
            crit.Field("ContactCategoryMap.ContactId")
            crit.Operator = Operators.EQUALS
            crit.SingleValue = ent.Id
            Me.Criterea.Add(crit)
            Return Me.DAL.Fill(Me)
        End Function

        ''' <summary>
        ''' Same pattern as GetEntitiesByContact, going through CompanyCategoryMap and its
        ''' CompanyId.
        ''' </summary>
        Public Function GetEntitiesByCompany(ByVal ent As Company) As IEntityCollection(Of Category)
            Me.AdditionalJoins = New StringBuilder
            Me.AdditionalJoins.Append("LEFT JOIN CompanyCategoryMap  ON [Categories].CategoryId = CompanyCategoryMap.CategoryId ")
            Dim crit As New Critirea(Of Integer)
            crit.Field("CompanyCategoryMap.CompanyId")
            crit.Operator = Operators.EQUALS
            crit.SingleValue = ent.Id
            Me.Criterea.Add(crit)
            Return Me.DAL.Fill(Me)
        End Function
        ''' <summary>
        ''' Same pattern again, going through GroupCategoryMap and its GroupId.
        ''' </summary>
        Public Function GetEntitiesByGroup(ByVal ent As Group) As IEntityCollection(Of Category)
            Me.AdditionalJoins = New StringBuilder
            Me.AdditionalJoins.Append("LEFT JOIN GroupCategoryMap  ON [Categories].CategoryId = GroupCategoryMap.CategoryId ")
            Dim crit As New Critirea(Of Integer)
            crit.Field("GroupCategoryMap.GroupId")
            crit.Operator = Operators.EQUALS
            crit.SingleValue = ent.Id
            Me.Criterea.Add(crit)
            Return Me.DAL.Fill(Me)
        End Function
#End Region

    End Class
End Namespace
