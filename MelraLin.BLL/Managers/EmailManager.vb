' Manages Email records by creating a fresh EmailDAL or EmailQueryObject on each call, so no state
' is shared between calls. Save chooses between update and insert by asking the DAL whether the id
' is already stored. Lookups first fill the query object's criteria list and then call
' GetEntities. Refresh re-reads the entity by its Id.
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.EntityDALs
Imports MelraLin.DAL.QueryObjects
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums

Namespace Managers
  Public Class EmailManager
    Inherits BaseManager(Of Email)

    ''' <summary>
    ''' The Email value is checked before the dirty test, so even an unchanged entity throws when it
    ''' is Nothing. An unchanged entity is skipped but still returns True, so True does not mean a
    ''' write happened.
    ''' </summary>
    Public Overrides Function Save(ByVal ent As Email) As Boolean
      If ent.Email Is Nothing Then Throw New Exception("Email cannot be nothing")
      If ent.IsNewOrDirty Then
        Dim _Data As New EmailDAL
        If _Data.Exists(ent.Id) Then
          _Data.Update(ent)
        Else
          _Data.Insert(ent)
        End If
      End If
      Return True
    End Function

    Public Overrides Sub Delete(ByVal id As Integer)
      Dim _Data As New EmailDAL
      _Data.Delete(id)
    End Sub

    Public Overrides Function Exists(ByVal id As Integer) As Boolean
      Dim _Data As New EmailDAL
      ' An id of 0 returns False without querying the DAL.
      If id = 0 Then Return False
      Return _Data.Exists(id)
    End Function

    Public Overrides Function Refresh(ByVal ent As Email) As Email
      Return GetEmail(ent.Id)
    End Function

    Public Function GetEmail(ByVal id As Integer) As Email
      Dim _Query As New EmailQueryObject
      ' This builds an equality test on Id; for example, id 7 filters to Id = 7. The lambda picks
      ' the field that is compared.
      Dim _Crit As New Critirea(Of Integer)() With {.[Operator] = Operators.EQUALS, .SingleValue = id}
      _Crit.Field(Of Email, Integer)(Function(x) x.Id)
      _Query.Criterea.Add(_Crit)
      Dim _Col = _Query.GetEntities()
      ' When nothing matches, the result is Nothing. Otherwise only the first matching row is
      ' returned.
      If _Col.Count = 0 Then Return Nothing
      Return _Col(0)
    End Function

    Public Function GetEmails() As IEntityCollection(Of Email)
      Return CType(New EmailQueryObject(), EmailQueryObject).GetEntities
    End Function

    ''' <summary>
    ''' The criteria are added in the order given. An empty sequence leaves the query unfiltered,
    ''' the same as GetEmails().
    ''' </summary>
    Public Function GetEmails(ByVal crits As IEnumerable(Of Critirea)) As IEntityCollection(Of Email)
      Dim _Query As New EmailQueryObject
      For Each _Crit In crits
        _Query.Criterea.Add(_Crit)
      Next
      Return _Query.GetEntities()
    End Function

    Public Function GetEmailsByContact(ByVal ent As Contact) As IEntityCollection(Of Email)
      Return New EmailQueryObject().GetEntitiesByContact(ent)
    End Function

    Public Function GetEmailsByCompany(ByVal ent As Company) As IEntityCollection(Of Email)
      Return New EmailQueryObject().GetEntitiesByCompany(ent)
    End Function

  End Class
End Namespace
