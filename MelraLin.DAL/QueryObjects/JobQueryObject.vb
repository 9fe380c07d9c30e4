Imports System.Text
Imports MelraLin.Domain
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.EntityDALs

Namespace QueryObjects
    ''' <summary>
    ''' Query object for Jobs; each row also brings the columns of its e-mail and company through
    ''' aliased joins.
    ''' </summary>
    Public Class JobQueryObject
        Inherits BaseQueryObject(Of Job)

#Region "constructors"
        Public Sub New()
            MyBase.New()
            MyBase.Tablename = "[Jobs]"
            MyBase.DAL = New JobDAL
            ' The default sort is the name of the job's company.
            MyBase.SortColumn(Function(x) x.Company.Name)
        End Sub
#End Region

#Region "Overrides"
        ''' <summary>
        ''' This change the Id column into [Jobs].JobId
        ''' </summary>
        ''' <param name="sender">the object Raising the event</param>
        ''' <param name="e">The eventargs to be changed</param>
        ''' <remarks></remarks>
        Private Sub HandleOnCritireaAdded(ByVal sender As Object, ByRef e As CritireaFieldEventArgs) Handles Me.OnCritireaAdded
            If e.Field = "Id" Then
                e.Field = "[Jobs].JobId"
            ElseIf e.Field.StartsWith("Company.") OrElse e.Field.StartsWith("Email.") Then
                ' Paths into the company or e-mail already name the join aliases of GetJoinSQL.
            Else
                If Not e.Field.StartsWith("[Jobs]") Then
                    e.Field = "[Jobs]." & e.Field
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
            Dim _sb As New StringBuilder
            Dim _com As New CompanyQueryObject

            ' The aliases [Email] and [Company] must match the names passed to GetSelectSQL, or
            ' the select list would refer to tables that are not in the query. LEFT JOIN keeps
            ' jobs that have no e-mail or company.
            _sb.AppendLine("LEFT JOIN Emails    AS [Email]    ON [Jobs].EmailId   = [Email].EmailId ")
            _sb.AppendLine("LEFT JOIN Companies AS [Company]  ON [Jobs].CompanyId = [Company].CompanyId ")

            ' The company's own joins are built for the alias "Company", so they hang off the
            ' [Company] join above and must come after it.
            _sb.Append(_com.GetJoinSQL("Company"))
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
            Dim _com As New CompanyQueryObject
            Dim _email As New EmailQueryObject
            _sb.Append("[Jobs].*")
            _sb.Append(", ")
            ' The e-mail and company column lists are built for the same aliases used in
            ' GetJoinSQL.
            _sb.Append(_email.GetSelectSQL("Email"))
            _sb.Append(", ")
            _sb.Append(_com.GetSelectSQL("Company"))

            Return _sb
        End Function
#End Region
#Region "Functions"
        Public Function GetEntitiesByContact(ByVal ent As Contact) As IEntityCollection(Of Job)
            Dim _crit As New Critirea(Of Integer)
            ' ent must be set. The criterion is added to those already on this object, so they
            ' build up across calls.
            _crit.Field("ContactId")
            _crit.Operator = Operators.EQUALS
            _crit.SingleValue = ent.Id

            MyBase.Criterea.Add(_crit)

            Return MyBase.DAL.Fill(Me)
        End Function
#End Region
    End Class
End Namespace
