' Persists groups and reads them through GroupQueryObject by id, by parent, by child or from the
' root. For an EntityGroup, Save writes the group row first. It then saves the tag and category
' entities through their own managers before rewriting the link rows in GroupTagDAL and
' GroupCategoryDAL, so the linked items are written before the links that refer to them.
' SetDefaultIcon picks a configured icon id based on the group's runtime subtype. Each method
' creates its own DAL or query object.
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.EntityDALs
Imports MelraLin.DAL.QueryObjects

Namespace Managers
  Public Class GroupManager
    Inherits BaseManager(Of Group)

#Region " Save, Delete "

    ''' <summary>
    ''' Relation saving is nested inside the new-or-dirty check, so tag or category changes are not
    ''' written here when the group itself is unchanged. Every path that does not throw returns
    ''' True.
    ''' </summary>
    Public Overrides Function Save(ByVal ent As Group) As Boolean

        ' Can only save dirty items
        If ent.IsNewOrDirty Then
            ' Save the group
            Dim _Data As New GroupDAL
            If _Data.Exists(ent.Id) Then
                _Data.Update(ent)
            Else
                _Data.Insert(ent)
            End If

            ' Also save its relations
            If TypeOf (ent) Is EntityGroup Then

                Dim _EntityGroup As EntityGroup = CType(ent, EntityGroup)

                ' Check for changed tags
                If _EntityGroup.Tags IsNot Nothing AndAlso _EntityGroup.Tags.IsDirty Then
                    ' Save the tags
                    Dim _Manager As New TagManager
                    ' The tags are saved as a collection before any link rows are touched.
                    _Manager.Save(_EntityGroup.Tags)
                    ' If there are any tags to remove - remove them
                    Dim _GroupTagData As New GroupTagDAL
                    ' Links for tags removed from the collection are deleted first. A link is then
                    ' inserted for every tag still in the collection, not only for the newly added
                    ' ones.
                    _GroupTagData.Delete(_EntityGroup.Tags.RemovedItems.Cast(Of Tag), _EntityGroup)
                    ' Also insert the tags
                    _GroupTagData.Insert(_EntityGroup.Tags.Cast(Of Tag), _EntityGroup)
                End If

                ' Check for changed categories
                If _EntityGroup.Categories IsNot Nothing AndAlso _EntityGroup.Categories.IsDirty Then
                    ' Save the categories
                    Dim _CategoryManager As New CategoryManager
                    ' Categories follow the same order as tags: the entities are saved, removed
                    ' links are deleted, then links for each remaining category are inserted.
                    _CategoryManager.Save(_EntityGroup.Categories)
                    Dim _GroupCategoryData As New GroupCategoryDAL
                    _GroupCategoryData.Delete(_EntityGroup.Categories.RemovedItems.Cast(Of Category), _EntityGroup)
                    _GroupCategoryData.Insert(_EntityGroup.Categories.Cast(Of Category), _EntityGroup)

                End If

            End If

        End If
        Return True
    End Function

    Public Overrides Sub Delete(ByVal id As Integer)
        Dim _Data As New GroupDAL
        _Data.Delete(id)
    End Sub

#End Region

#Region " Exists, Refresh "

    Public Overrides Function Exists(ByVal id As Integer) As Boolean
        Dim _Data As New GroupDAL
        If id = 0 Then Return False
        Return _Data.Exists(id)
    End Function

    Public Overrides Function Refresh(ByVal ent As Group) As Group
        Return GetGroup(ent.Id)
    End Function

#End Region

#Region " Specialised Save "

    ''' <summary>
    ''' The subtype tests run in order (Directory, ContactGroup, CompanyGroup) and the first match
    ''' wins. Any other Group type throws NotImplementedException. No DAL call is made here, and the
    ''' result is True whenever nothing is thrown.
    ''' </summary>
    Public Function SetDefaultIcon(ByVal ent As Group) As Boolean
        Dim _HasChanged As Boolean = True
        If TypeOf (ent) Is Directory Then
            ent.IconId = Settings.Configuration.DefaultDirectoryIconId
        ElseIf TypeOf (ent) Is ContactGroup Then
            ent.IconId = Settings.Configuration.DefaultContactGroupIconId
        ElseIf TypeOf (ent) Is CompanyGroup Then
            ent.IconId = Settings.Configuration.DefaultCompanyGroupIconId
        Else
            Throw New NotImplementedException
        End If
        Return _HasChanged
    End Function

    Public Sub UpdateColumn(ByVal ent As Domain.Query.EntityColumn)
        Dim _Data As New GroupDAL
        ' The column is passed straight to the DAL, with no dirty check.
        _Data.UpdateColumn(ent)
    End Sub

#End Region

#Region " Getters "

    Public Function GetGroup(ByVal id As Integer) As Group
        Dim _Query As New GroupQueryObject
        Dim _Crit As New Domain.Query.Critirea(Of Integer)() With {.[Operator] = Domain.Enums.Operators.EQUALS, .SingleValue = id}
        _Crit.Field(Of Group, Integer)(Function(x) x.Id)
        _Query.Criterea.Add(_Crit)
        Dim _Col = _Query.GetEntities()
        ' Returns Nothing when no group has the id; otherwise returns the first match.
        If _Col.Count = 0 Then Return Nothing
        Return _Col(0)
    End Function

    Public Function GetGroupList() As IEntityCollection(Of Group)
        Return CType(New GroupQueryObject(), GroupQueryObject).GetEntities()
    End Function

    Public Function GetGroupsByParent(ByVal ent As Group) As IEntityCollection(Of Group)
        ' Passing Nothing as the parent returns the root-level groups, so a caller can walk the
        ' tree from the top.
        If ent Is Nothing Then Return GetGroupsByRoot()
        Dim _Query As New GroupQueryObject
        Return _Query.GetEntitiesByParent(ent)
    End Function

    Public Function GetGroupsByChild(ByVal ent As Group) As IEntityCollection(Of Group)
        Dim _Query As New GroupQueryObject
        Return _Query.GetEntitiesByChild(ent)
    End Function

    Public Function GetGroupsByRoot() As IEntityCollection(Of Group)
        Return CType(New GroupQueryObject(), GroupQueryObject).GetEntitiesByRoot()
    End Function

#End Region

  End Class
End Namespace
