Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.EntityDALs
Imports MelraLin.DAL.QueryObjects
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums

Namespace Managers
  ''' <summary>
  ''' Stores and loads Picture entities through PictureDAL and PictureQueryObject; Refresh and
  ''' GetPicture both read back by id through the query object.
  ''' </summary>
  Public Class PictureManager
    Inherits BaseManager(Of Picture)

    ''' <summary>
    ''' Name and Picture are required even for an unchanged picture; a clean one is skipped.
    ''' </summary>
    Public Overrides Function Save(ByVal ent As Picture) As Boolean
      If ent.Name Is Nothing Then Throw New Exception("Name cannot be nothing")
      If ent.Picture Is Nothing Then Throw New Exception("Picture cannot be nothing")
      If ent.IsNewOrDirty Then
        ' See if there is a filename
        If String.IsNullOrEmpty(ent.FileName) Then ent.FileName = Now.Ticks & ".jpg"
        ' By this point a missing file name has been filled with the current tick count plus
        ' ".jpg", so a count of 1234 gives "1234.jpg" and the DAL gets a name.
        Dim _Data As New PictureDAL
        ' Unlike this class's Exists, this asks the DAL even for id 0; the answer alone picks
        ' update or insert.
        If _Data.Exists(ent.Id) Then
          _Data.Update(ent)
        Else
          _Data.Insert(ent)
        End If
      End If
      ' True comes back whether or not anything was written; failures surface only as exceptions.
      Return True
    End Function

    Public Overrides Sub Delete(ByVal id As Integer)
      Dim _Data As New PictureDAL
      _Data.Delete(id)
    End Sub

    Public Overrides Function Exists(ByVal id As Integer) As Boolean
      Dim _Data As New PictureDAL
      ' Id 0 returns False without a DAL call.
      If id = 0 Then Return False
      Return _Data.Exists(id)
    End Function

    Public Overrides Function Refresh(ByVal ent As Picture) As Picture
      ' Gives Nothing when the stored picture is gone, not the passed entity.
      Return GetPicture(ent.Id)
    End Function

#Region " Specialised Getters "

    ''' <summary>
    ''' Reads the image by id through the DAL, apart from the entity returned by GetPicture.
    ''' </summary>
    Public Function GetPictureData(ByVal id As Integer) As System.Drawing.Bitmap
      Dim _Data As New PictureDAL
      Return _Data.GetPictureData(id)
    End Function

#End Region

#Region " Standard Getters "

    Public Function GetPicture(ByVal id As Integer) As Picture
      Dim _Query As New PictureQueryObject
      Dim _Crit As New Critirea(Of Integer)() With {.[Operator] = Operators.EQUALS, .SingleValue = id}
      _Crit.Field(Of Picture, Integer)(Function(x) x.Id)
      _Query.Criterea.Add(_Crit)
      Dim _Col = _Query.GetEntities()
      ' Unknown id gives Nothing; otherwise the first match.
      If _Col.Count = 0 Then Return Nothing
      Return _Col(0)
    End Function

    Public Function GetPictureList() As IEntityCollection(Of Picture)
      ' No criteria are added, so every picture is loaded.
      Return CType(New PictureQueryObject(), PictureQueryObject).GetEntities()
    End Function

#End Region

  End Class
End Namespace
