' Builds the SQL pieces for loading groups from [Groups], with their columns joined from the
' Columns table, a count of child groups and a column count. Criterion field names are prefixed
' onto [Groups]. Three lookups walk the group tree through ParentId: a group's children, its
' parent, and the groups with no parent.
Imports MelraLin.Domain
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Query
Imports MelraLin.DAL.EntityDALs
Imports System.Text

Namespace QueryObjects
    Public Class GroupQueryObject
        Inherits BaseQueryObject(Of Group)

#Region " Constructor "

        Public Sub New()
            Me.Tablename = "[Groups]"
            Me.DAL = New GroupDAL
            Me.SortColumn(Function(x) x.Name)
        End Sub

#End Region

#Region " Base Overrides "

        Friend Overrides Function GetJoinSQL() As System.Text.StringBuilder
            Dim query As New StringBuilder
            ' Columns has one row per group column, so a group with three columns yields three
            ' joined rows, and a group with none yields one row with NULL column values.
            query.AppendLine("LEFT JOIN Columns AS [Columns]  ON [Groups].GroupId = [Columns].GroupId ")
            Return query
        End Function

        Friend Overrides Function GetSelectSQL() As System.Text.StringBuilder
            Dim query As New StringBuilder
            query.Append("[Groups].*, ")
            ' ChildCount counts the groups whose parentId is this group's id; the alias g keeps
            ' the inner table apart from the outer one.
            query.Append("(SELECT COUNT(*) FROM Groups g WHERE g.parentId = [Groups].groupId) AS ChildCount, ")
            query.Append("[Columns].*, ")
            query.Append("(SELECT COUNT(*) FROM Columns WHERE [Columns].groupId = Groups.groupId) AS ColumnCount ")
            Return query
        End Function


        ''' <summary>
        ''' Rewrites criterion field names in place: "Id" maps to GroupId, and other names get the
        ''' [Groups] prefix unless they already start with it.
        ''' </summary>
        Private Sub HandleOnCritireaAdded(ByVal sender As Object, ByRef e As CritireaFieldEventArgs) Handles MyBase.OnCritireaAdded
            If e.Field = "Id" Then
                e.Field = "[Groups].GroupId"
            Else
                If Not e.Field.StartsWith("[Groups]") Then
                    e.Field = "[Groups]." & e.Field
                End If
            End If
        End Sub

#End Region

#Region " Custom querey "

        ''' <summary>
        ''' Returns the children of ent, meaning the groups whose ParentId equals ent.Id.
        ''' </summary>
        Public Function GetEntitiesByParent(ByVal ent As Group) As IEntityCollection(Of Group)
            Dim crit As New Critirea(Of Integer)

            crit.Field(Of Group, Integer)(Function(x) x.ParentId)

            crit.Operator = Operators.EQUALS
            crit.SingleValue = ent.Id
            Me.Criterea.Add(crit)
            Return Me.DAL.Fill(Me)
        End Function

        ''' <summary>
        ''' Returns ent's parent, meaning the group whose Id equals ent.ParentId.
        ''' </summary>
        Public Function GetEntitiesByChild(ByVal ent As Group) As IEntityCollection(Of Group)
            Dim crit As New Critirea(Of Integer)

            crit.Field(Of Group, Integer)(Function(x) x.Id)

            crit.Operator = Operators.EQUALS
            crit.SingleValue = ent.ParentId
            Me.Criterea.Add(crit)
            Return Me.DAL.Fill(Me)
        End Function

        ''' <summary>
        ''' Top-level groups: the NULL operator takes no value, so SingleValue is left unset.
        ''' </summary>
        Public Function GetEntitiesByRoot() As IEntityCollection(Of Group)
            Dim crit As New Critirea(Of String)
            crit.Field(Of Group, Integer)(Function(x) x.ParentId)
            crit.Operator = Operators.NULL
            Me.Criterea.Add(crit)
            Return Me.DAL.Fill(Me)
        End Function

#End Region

    End Class
End Namespace
