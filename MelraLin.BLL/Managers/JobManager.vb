' Persists Job records owned by the Contact held in Parent, and reads jobs by id or by contact.
' Save validates Company, Parent and Title, writes a changed company and email through their own
' managers, then updates or inserts the job, passing Parent to JobDAL. Parent is instance state,
' so a manager reused for jobs of different contacts must have Parent reassigned before each save.
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.EntityDALs
Imports MelraLin.DAL.QueryObjects
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums

Namespace Managers
  Public Class JobManager
    Inherits BaseManager(Of Job)

    Private _Parent As Contact
    ''' <summary>
    ''' Sets the parent object
    ''' </summary>
    ''' <remarks>This must be set before save</remarks>
    Public Property Parent() As Contact
      Get
        Return _Parent
      End Get
      Set(ByVal value As Contact)
        _Parent = value
      End Set
    End Property

    Public Overrides Function Save(ByVal ent As Job) As Boolean
      ' All three Nothing checks run before the dirty test, so even an unchanged job throws if
      ' Parent was never set.
      If ent.Company Is Nothing Then Throw New Exception("Company cannot be nothing")
      If Parent Is Nothing Then Throw New Exception("Contact cannot be nothing")
      If ent.Title Is Nothing Then Throw New Exception("Title cannot be nothing")
      If ent.IsNewOrDirty Then
        ' Save the company and the email
        If ent.Company.IsNewOrDirty Then
          Dim _Manager As New CompanyManager
          _Manager.Save(ent.Company)
        End If
        If ent.Email IsNot Nothing Then
          If ent.Email.IsNewOrDirty Then
            Dim _Manager As New EmailManager
            _Manager.Save(ent.Email)
          End If
        End If
        ' Save the job
        Dim _Data As New JobDAL
        If _Data.Exists(ent.Id) Then
          ' Parent is passed to the DAL on update as well as on insert.
          _Data.Update(ent, Parent)
        Else
          _Data.Insert(ent, Parent)
        End If
      End If
      Return True
    End Function

    Public Overrides Sub Delete(ByVal id As Integer)
      Dim _Data As New JobDAL
      _Data.Delete(id)
    End Sub

    Public Overrides Function Exists(ByVal id As Integer) As Boolean
      Dim _Data As New JobDAL
      If id = 0 Then Return False
      Return _Data.Exists(id)
    End Function

    Public Overrides Function Refresh(ByVal ent As Job) As Job
      Return GetJob(ent.Id)
    End Function

    Public Function GetJob(ByVal id As Integer) As Job
      Dim _Query As New JobQueryObject
      Dim _Crit As New Critirea(Of Integer)() With {.[Operator] = Operators.EQUALS, .SingleValue = id}
      _Crit.Field(Of Job, Integer)(Function(x) x.Id)
      _Query.Criterea.Add(_Crit)
      Dim _Col = _Query.GetEntities()
      ' Returns Nothing when no job matches; otherwise returns the first row.
      If _Col.Count = 0 Then Return Nothing
      Return _Col(0)
    End Function

    Public Function GetJobList() As IEntityCollection(Of Job)
      Return CType(New JobQueryObject, JobQueryObject).GetEntities
    End Function

    Public Function GetJobsByContact(ByVal ent As Contact) As IEntityCollection(Of Job)
      Return New JobQueryObject().GetEntitiesByContact(ent)
    End Function

  End Class
End Namespace
