Imports System.Text
Imports MelraLin.Domain
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.EntityDALs

Namespace QueryObjects
    ''' <summary>
    ''' Query object for Pictures; each row also carries how many contacts use the picture.
    ''' </summary>
    Public Class PictureQueryObject
        Inherits BaseQueryObject(Of Picture)

#Region "Constructors"

        Sub New()
            MyBase.New()
            MyBase.Tablename = "[Pictures]"
            MyBase.DAL = New PictureDAL
            MyBase.SortColumn(Function(x) x.Name)
        End Sub

#End Region
#Region "Overrides"

        ''' <summary>
        ''' This change the Id column into [Pictures].PictureId
        ''' </summary>
        ''' <param name="sender">the object Raising the event</param>
        ''' <param name="e">The eventargs to be changed</param>
        ''' <remarks></remarks>
        Private Sub HandleOnCritireaAdded(ByVal sender As Object, ByRef e As CritireaFieldEventArgs) Handles Me.OnCritireaAdded
            ' "Id" maps to [Pictures].PictureId. Other field names get the [Pictures] prefix
            ' unless they already start with it.
            If e.Field = "Id" Then
                e.Field = "[Pictures].PictureId"
            Else
                If Not e.Field.StartsWith("[Pictures]") Then
                    e.Field = "[Pictures]." & e.Field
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
            ' Pictures have no joins, so the builder stays empty.
            Dim _sb As New System.Text.StringBuilder

            Return _sb
        End Function

        ''' <summary>
        ''' Gets the partial select list.
        ''' </summary>
        ''' <returns>a stringbuilder containing always substantial sql</returns>
        ''' <remarks>This is a Select clause so it will always return 
        ''' substantial sql.</remarks>
        Friend Overrides Function GetSelectSQL() As StringBuilder
            ' Columns are listed one by one instead of [Pictures].*, so a column added to the
            ' table is not read by list queries until it is added here.
            Dim _sb As New System.Text.StringBuilder

            'append the required fieldlist to the stringbuilder
            _sb.Append("[Pictures].PictureId, [Pictures].Name, [Pictures].Filename, [Pictures].Extension, ")
            _sb.Append("[Pictures].Width, [Pictures].Height, [Pictures].Modified, [Pictures].Created, ")
            ' PictureTimesUsed counts the contacts pointing at this picture, and 0 means no
            ' contact uses it.
            _sb.Append("(SELECT count(*) FROM Contacts WHERE [Pictures].PictureId = Contacts.PictureId ) AS PictureTimesUsed ")

            'return the partial sql query
            Return _sb
        End Function


#End Region

    End Class
End Namespace
