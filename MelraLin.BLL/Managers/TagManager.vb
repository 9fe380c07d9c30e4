' Saves, deletes and looks up Tag records, and each call uses a fresh TagDAL or TagQueryObject.
' Save is an upsert keyed on Id. Queries add equality criteria before calling GetEntities. Besides
' lookups by id, the class can test whether a tag name is already stored and list the tags linked
' to a contact or a contact group.
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.EntityDALs
Imports MelraLin.DAL.QueryObjects
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums

Namespace Managers
  Public Class TagManager
    Inherits BaseManager(Of Tag)

    Public Overrides Function Save(ByVal ent As Tag) As Boolean
      ' Unchanged tags skip the database, but True is still returned.
      If ent.IsNewOrDirty Then
        Dim _Data As New TagDAL
        If _Data.Exists(ent.Id) Then
          _Data.Update(ent)
        Else
          _Data.Insert(ent)
        End If
      End If
      Return True
    End Function

    Public Overrides Sub Delete(ByVal id As Integer)
      Dim _Data As New TagDAL
      _Data.Delete(id)
    End Sub

    Public Overrides Function Exists(ByVal id As Integer) As Boolean
      Dim _Data As New TagDAL
      ' An id of 0 returns False without a query.
      If id = 0 Then Return False
      Return _Data.Exists(id)
    End Function

#Region " Specialised Exists "

    ''' <summary>
    ''' Searches in the databases for a tag with the name field equal to the passed one
    ''' </summary>
    Public Overloads Function Exists(ByVal name As String) As Boolean
      Dim _Data As New TagDAL
      Dim _Query As New TagQueryObject
      ' Equality on Name: for example, the name "red" returns True when any stored tag has Name
      ' equal to "red". One match or many gives the same result.
      Dim _Crit As New Critirea(Of String)() With {.[Operator] = Operators.EQUALS, .SingleValue = name}
      _Crit.Field(Of Tag, String)(Function(x) x.Name)
      _Query.Criterea.Add(_Crit)
      Dim _Col = _Query.GetEntities()
      If _Col.Count = 0 Then Return False
      Return True
    End Function

#End Region

    Public Overrides Function Refresh(ByVal ent As Tag) As Tag
      Return GetTag(ent.Id)
    End Function

#Region " Standard Getters "

    Public Function GetTag(ByVal id As Integer) As Tag
      Dim _Query As New TagQueryObject
      Dim _Crit As New Critirea(Of Integer)() With {.[Operator] = Operators.EQUALS, .SingleValue = id}
      _Crit.Field(Of Tag, Integer)(Function(x) x.Id)
      _Query.Criterea.Add(_Crit)
      Dim _Col = _Query.GetEntities()
      ' Returns Nothing when no tag has the id; otherwise returns the first match.
      If _Col.Count = 0 Then Return Nothing
      Return _Col(0)
    End Function

    Public Function GetTags() As IEntityCollection(Of Tag)
      Return CType(New TagQueryObject, TagQueryObject).GetEntities()
    End Function

    Public Function GetTagsByContact(ByVal ent As Contact) As IEntityCollection(Of Tag)
      Return New TagQueryObject().GetEntitiesByContact(ent)
    End Function

    Public Function GetTagsByGroup(ByVal ent As ContactGroup) As IEntityCollection(Of Tag)
      ' The parameter is typed ContactGroup, so only contact groups can be queried for their tags
      ' here.
      Return New TagQueryObject().GetEntitiesByGroup(ent)
    End Function

#End Region

  End Class
End Namespace
