' Builds the SQL pieces for loading tags from [Tags], and looks up the tags linked to one contact,
' company or group through their tag map tables. The default sort is by name, no join is added by
' default, and criterion field names are prefixed onto [Tags]. Each lookup replaces
' AdditionalJoins with one map join, appends an equality criterion on the map's owner id, and
' passes the object to the DAL's Fill.
Imports MelraLin.Domain
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Query
Imports MelraLin.DAL.EntityDALs
Imports System.Text

Namespace QueryObjects
    Public Class TagQueryObject
        Inherits BaseQueryObject(Of Tag)

#Region " Constructor "

        Public Sub New()
            Me.Tablename = "[Tags]"
            Me.DAL = New TagDAL
            Me.SortColumn(Function(x) x.Name)
        End Sub

#End Region

#Region " Base Overrides "

        Friend Overrides Function GetJoinSQL() As System.Text.StringBuilder
            Return New StringBuilder
        End Function

        Friend Overrides Function GetSelectSQL() As System.Text.StringBuilder
            Dim query As New StringBuilder
            ' Selects only the tag's own columns; unlike categories, no usage count is selected.
            query.Append("[Tags].* ")
            Return query
        End Function


        ''' <summary>
        ''' Rewrites criterion field names in place: "Id" maps to TagId, and "Name" becomes
        ''' "[Tags].Name". A name that already starts with "[Tags]" is kept so it is not prefixed
        ''' twice.
        ''' </summary>
        Private Sub HandleOnCritireaAdded(ByVal sender As Object, ByRef e As CritireaFieldEventArgs) Handles MyBase.OnCritireaAdded
            If e.Field = "Id" Then
                e.Field = "[Tags].TagId"
            Else
                If Not e.Field.StartsWith("[Tags]") Then
                    e.Field = "[Tags]." & e.Field
                End If
            End If
        End Sub

#End Region

#Region " Custom querey "

        Public Function GetEntitiesByContact(ByVal ent As Contact) As IEntityCollection(Of Tag)
            ' The LEFT JOIN plus the equality below keeps only tags mapped to the contact, because
            ' unmapped tags have NULL ContactId. A fresh builder drops any join left by an earlier
            ' lookup.
            Me.AdditionalJoins = New StringBuilder
            Me.AdditionalJoins.Append("LEFT JOIN ContactTagMap ON [Tags].TagId = ContactTagMap.TagId ")
            Dim crit As New Critirea(Of Integer)
            crit.Field("ContactTagMap.ContactId")
            crit.Operator = Operators.EQUALS
            crit.SingleValue = ent.Id
            Me.Criterea.Add(crit)
            Return Me.DAL.Fill(Me)
        End Function
        Public Function GetEntitiesByCompany(ByVal ent As Company) As IEntityCollection(Of Tag)
            ' Same pattern, going through CompanyTagMap and its CompanyId.
            Me.AdditionalJoins = New StringBuilder
            Me.AdditionalJoins.Append("LEFT JOIN CompanyTagMap ON [Tags].TagId = CompanyTagMap.TagId ")
            Dim crit As New Critirea(Of Integer)
            crit.Field("CompanyTagMap.CompanyId")
            crit.Operator = Operators.EQUALS
            crit.SingleValue = ent.Id
            Me.Criterea.Add(crit)
            Return Me.DAL.Fill(Me)
        End Function
        Public Function GetEntitiesByGroup(ByVal ent As Group) As IEntityCollection(Of Tag)
            ' Same pattern, going through GroupTagMap and its GroupId.
            Me.AdditionalJoins = New StringBuilder
            Me.AdditionalJoins.Append("LEFT JOIN GroupTagMap ON [Tags].TagId = GroupTagMap.TagId ")
            Dim crit As New Critirea(Of Integer)
            crit.Field("GroupTagMap.GroupId")
            crit.Operator = Operators.EQUALS
            crit.SingleValue = ent.Id
            Me.Criterea.Add(crit)
            Return Me.DAL.Fill(Me)
        End Function


#End Region

    End Class
End Namespace
