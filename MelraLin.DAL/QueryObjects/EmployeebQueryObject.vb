' Builds the SQL pieces for loading employees, each one a row of [Jobs] joined to its e-mail and
' its contact. The contact's own joins and select list are reused from ContactQueryObject under
' the Contact alias. The default sort is the contact's last name, and GetEntitiesByCompany filters
' jobs on their own CompanyId column.
Imports MelraLin.Domain
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Query
Imports MelraLin.DAL.EntityDALs
Imports System.Text

Namespace QueryObjects
    Public Class EmployeebQueryObject
        Inherits BaseQueryObject(Of Employee)

#Region " Constructor "

        Public Sub New()
            Me.Tablename = "[Jobs]"
            Me.DAL = New EmployeeDAL
            Me.SortColumn(Function(x) x.Contact.Lastname)
        End Sub

#End Region

#Region " Base Overrides "

        Friend Overrides Function GetJoinSQL() As System.Text.StringBuilder
            Dim query As New StringBuilder
            Dim contactQO As New ContactQueryObject
            query.AppendLine("LEFT JOIN Emails    AS [Email]    ON [Jobs].EmailId   = [Email].EmailId ")
            query.AppendLine("LEFT JOIN Contacts  AS [Contact]  ON [Jobs].ContactId = [Contact].ContactId ")
            ' The contact's joins are reused with "Contact" as the alias, matching the [Contact]
            ' join just above and the Contact select list below.
            query.Append(contactQO.GetJoinSQL("Contact"))
            Return query
        End Function

        Friend Overrides Function GetSelectSQL() As System.Text.StringBuilder
            Dim query As New StringBuilder
            Dim contactQO As New ContactQueryObject
            Dim emailQO As New EmailQueryObject
            query.Append("[Jobs].*")
            query.Append(", ")
            query.Append(emailQO.GetSelectSQL("Email"))
            query.Append(", ")
            query.Append(contactQO.GetSelectSQL("Contact"))
            Return query
        End Function


        ''' <summary>
        ''' Paths into the contact or e-mail keep their join alias; every other field except "Id"
        ''' gets the [Jobs] prefix, even if it is already qualified, so pass bare Jobs column names.
        ''' </summary>
        Private Sub HandleOnCritireaAdded(ByVal sender As Object, ByRef e As CritireaFieldEventArgs) Handles MyBase.OnCritireaAdded
            If e.Field = "Id" Then
                e.Field = "[Jobs].JobId"
            ElseIf e.Field.StartsWith("Contact.") OrElse e.Field.StartsWith("Email.") Then
                ' The aliases [Contact] and [Email] of GetJoinSQL.
            Else
                e.Field = "[Jobs]." & e.Field
            End If
        End Sub

#End Region

#Region " Custom Querey "

        ''' <summary>
        ''' The bare name "CompanyId" is what the criterion handler expects, since its last branch
        ''' turns it into "[Jobs].CompanyId". No extra join is set, because the job row itself holds
        ''' the company key.
        ''' </summary>
        Public Function GetEntitiesByCompany(ByVal ent As Company) As IEntityCollection(Of Employee)
            Dim crit As New Critirea(Of Integer)
            crit.Field("CompanyId")
            crit.Operator = Operators.EQUALS
            crit.SingleValue = ent.Id
            Me.Criterea.Add(crit)
            Return Me.DAL.Fill(Me)
        End Function

#End Region

    End Class
End Namespace
