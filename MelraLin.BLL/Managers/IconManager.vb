' Saves, deletes and reads Icon records, and each call creates its own IconDAL or IconQueryObject.
' Save updates when the DAL reports that the id exists and inserts otherwise. GetIcon filters on
' Id and returns the first match or Nothing.
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.EntityDALs
Imports MelraLin.DAL.QueryObjects
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums

Namespace Managers
  Public Class IconManager
    Inherits BaseManager(Of Icon)

    Public Overrides Function Save(ByVal ent As Icon) As Boolean
      ' Unchanged icons are skipped, but True is still returned.
      If ent.IsNewOrDirty Then
        Dim _Data As New IconDAL
        If _Data.Exists(ent.Id) Then
          _Data.Update(ent)
        Else
          _Data.Insert(ent)
        End If
      End If
      Return True
    End Function

    Public Overrides Sub Delete(ByVal id As Integer)
      Dim _Data As New IconDAL
      _Data.Delete(id)
    End Sub

    Public Overrides Function Exists(ByVal id As Integer) As Boolean
      Dim _Data As New IconDAL
      ' An id of 0 returns False without a query.
      If id = 0 Then Return False
      Return _Data.Exists(id)
    End Function

    Public Overrides Function Refresh(ByVal ent As Icon) As Icon
      Return GetIcon(ent.Id)
    End Function

    Public Function GetIcon(ByVal id As Integer) As Icon
      Dim _Query As New IconQueryObject
      Dim _Crit As New Critirea(Of Integer)() With {.[Operator] = Operators.EQUALS, .SingleValue = id}
      _Crit.Field(Of Icon, Integer)(Function(x) x.Id)
      _Query.Criterea.Add(_Crit)
      Dim _Col = _Query.GetEntities()
      If _Col.Count = 0 Then Return Nothing
      Return _Col(0)
    End Function

    Public Function GetIconList() As IEntityCollection(Of Icon)
      ' No criteria are added, so every icon is returned.
      Return CType(New IconQueryObject(), IconQueryObject).GetEntities
    End Function

  End Class
End Namespace
