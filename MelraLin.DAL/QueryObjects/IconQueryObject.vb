Imports System.Text
Imports MelraLin.Domain
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.EntityDALs

Namespace QueryObjects
    ''' <summary>
    ''' Query object for the Icons table, sorted by Name by default.
    ''' </summary>
    Public Class IconQueryObject
        Inherits BaseQueryObject(Of Domain.Entities.Icon)

#Region "constructors"
        Sub New()
            MyBase.New()
            MyBase.Tablename = "[Icons]"
            MyBase.SortColumn(Function(x) x.Name)
            MyBase.DAL = New MelraLin.DAL.EntityDALs.IconDAL

        End Sub
#End Region


#Region "Overrides"
        ''' <summary>
        ''' This change the Id column into [Icons].IconId
        ''' </summary>
        ''' <param name="sender">the object Raising the event</param>
        ''' <param name="e">The eventargs to be changed</param>
        ''' <remarks></remarks>
        Private Sub HandleOnCritireaAdded(ByVal sender As Object, ByRef e As CritireaFieldEventArgs) Handles Me.OnCritireaAdded
            ' "Id" maps to [Icons].IconId. Other field names get the [Icons] prefix unless they
            ' already start with it, so the prefix is never doubled.
            If e.Field = "Id" Then
                e.Field = "[Icons].IconId"
            Else
                If Not e.Field.StartsWith("[Icons]") Then
                    e.Field = "[Icons]." & e.Field
                End If
            End If
        End Sub

        ''' <summary>
        ''' Gets the partial Join SQL for this Entity
        ''' </summary>
        ''' <returns>a StringBuilder Containing the Join SQL</returns>
        ''' <remarks>If this entity has no internal joins, it is 
        ''' imperative that this function returns an empty SBuilder.</remarks>
        Friend Overrides Function GetJoinSQL() As StringBuilder
            ' Icons have no joins, so the builder stays empty.
            Dim _sb As New StringBuilder
            Return _sb
        End Function

        ''' <summary>
        ''' Gets the partial select list.
        ''' </summary>
        ''' <returns>a stringbuilder containing always substantial sql</returns>
        ''' <remarks>This is a Select clause so it will always return 
        ''' substantial sql.</remarks>
        Friend Overrides Function GetSelectSQL() As StringBuilder
            Dim _sb As New StringBuilder
            ' Every Icons column is selected, and no usage count is computed, unlike emails and
            ' pictures.
            _sb.Append("[Icons].* ")
            Return _sb
        End Function
#End Region

    End Class

End Namespace
