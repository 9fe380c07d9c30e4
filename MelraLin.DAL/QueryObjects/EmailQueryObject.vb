Imports System.Text
Imports System.Linq.Expressions
Imports MelraLin.Domain
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.EntityDALs

Namespace QueryObjects

    ''' <summary>
    ''' Query object for the Emails table; each row also carries how many times the address is
    ''' referenced.
    ''' </summary>
    Public Class EmailQueryObject
        Inherits BaseQueryObject(Of Email)

#Region "Constructors"

        Sub New()
            MyBase.New()
            MyBase.Tablename = "[Emails]"
            MyBase.DAL = New EmailDAL
            ' The default sort is on the address text.
            MyBase.SortColumn(Function(x) x.Email)
        End Sub

#End Region

#Region "properties"

#End Region

#Region "methods"

#Region "Overrides"

        ''' <summary>
        ''' This change the Id column into [Emails].EmailID
        ''' </summary>
        ''' <param name="sender">the object Raising the event</param>
        ''' <param name="e">The eventargs to be changed</param>
        ''' <remarks></remarks>
        Private Sub HandleOnCritireaAdded(ByVal sender As Object, ByRef e As CritireaFieldEventArgs) Handles Me.OnCritireaAdded
            ' "Id" maps to the Emails key column. Every other field gets the [Emails] prefix so it
            ' cannot clash with same-named columns from joined tables. A field that already starts
            ' with [Emails] is left alone, so the prefix is never doubled.
            If e.Field = "Id" Then
                e.Field = "[Emails].EmailId"
            Else
                If Not e.Field.StartsWith("[Emails]") Then
                    e.Field = "[Emails]." & e.Field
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
            ' Emails has no joins of its own, so the builder is returned empty.
            Dim _sb As New StringBuilder

            Return _sb
        End Function

        ''' <summary>
        ''' Gets the partial select list.
        ''' </summary>
        ''' <returns>a stringbuilder containing always substantial sql</returns>
        ''' <remarks>This is a Select clause so it will always return 
        ''' substantial sql.</remarks>
        Friend Overrides Function GetSelectSQL() As System.Text.StringBuilder
            Dim _sb As New System.Text.StringBuilder

            'append the required fieldlist to the stringbuilder
            _sb.Append("[Emails].*, ")
            ' EmailTimesUsed adds up references from ContactEmailMap, CompanyEmailMap and Jobs.
            ' For example, an address linked to 2 contacts, 1 company and 1 job gives 4, and 0
            ' means nothing points at it.
            _sb.Append("(SELECT count(*) FROM ContactEmailMap WHERE [Emails].EmailId = ContactEmailMap.EmailId ) + (SELECT count(*) FROM CompanyEmailMap WHERE [Emails].EmailId = CompanyEmailMap.EmailId ) + (SELECT count(*) FROM Jobs WHERE [Emails].EmailId = Jobs.EmailId ) AS EmailTimesUsed ")

            'return the partial sql query
            Return _sb

        End Function

#End Region

#Region "Additional functions"

        Public Function GetEntitiesByContact(ByVal ent As Contact) As IEntityCollection(Of Email)
            ' AdditionalJoins is replaced rather than extended, but the criterion below is added
            ' to the existing list, so criteria build up across calls on the same object.
            MyBase.AdditionalJoins = New StringBuilder
            MyBase.AdditionalJoins.Append("LEFT JOIN ContactEmailMap ON [Emails].EmailId = ContactEmailMap.EmailId ")
            Dim _crit As New Critirea(Of Integer)
            _crit.Field("ContactEmailMap.ContactId")
            _crit.Operator = Operators.EQUALS
            ' ent must be set, because its Id is read here.
            _crit.SingleValue = ent.Id

            MyBase.Criterea.Add(_crit)

            Return MyBase.DAL.Fill(Me)
        End Function

        Public Function GetEntitiesByCompany(ByVal ent As Company) As IEntityCollection(Of Email)
            ' Same as GetEntitiesByContact, but it goes through CompanyEmailMap and filters on the
            ' company.
            MyBase.AdditionalJoins = New StringBuilder
            MyBase.AdditionalJoins.Append("LEFT JOIN CompanyEmailMap ON [Emails].EmailId = CompanyEmailMap.EmailId ")
            Dim _crit As New Critirea(Of Integer)
            _crit.Field("CompanyEmailMap.CompanyId")
            _crit.Operator = Operators.EQUALS
            _crit.SingleValue = ent.Id

            MyBase.Criterea.Add(_crit)

            Return MyBase.DAL.Fill(Me)
        End Function

#End Region

#End Region

    End Class


End Namespace
