Imports System.Drawing
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.EntityDALs
Imports MelraLin.DAL.QueryObjects
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums

Namespace Managers
  Public Class CategoryManager
    Inherits BaseManager(Of Category)

    ''' <summary>
    ''' A clean category is skipped; update or insert is chosen by whether the DAL finds the id.
    ''' </summary>
    Public Overrides Function Save(ByVal ent As Category) As Boolean
      If ent.IsNewOrDirty Then
        Dim _Data As New CategoryDAL
        If _Data.Exists(ent.Id) Then
          _Data.Update(ent)
        Else
          _Data.Insert(ent)
        End If
      End If
      Return True
    End Function

    Public Overrides Sub Delete(ByVal id As Integer)
      Dim _Data As New CategoryDAL
      _Data.Delete(id)
    End Sub

    Public Overrides Function Exists(ByVal id As Integer) As Boolean
      Dim _Data As New CategoryDAL
      ' An id of 0 is answered False without a DAL lookup, though the DAL object has already been
      ' made.
      If id = 0 Then Return False
      Return _Data.Exists(id)
    End Function

    Public Overrides Function Refresh(ByVal ent As Category) As Category
      Return GetCategory(ent.Id)
    End Function

    Public Function GetCategory(ByVal id As Integer) As Category
      Dim _Query As New CategoryQueryObject
      Dim _Crit As New Critirea(Of Integer)() With {.[Operator] = Operators.EQUALS, .SingleValue = id}
      _Crit.Field(Of Category, Integer)(Function(x) x.Id)
      _Query.Criterea.Add(_Crit)
      Dim _Col = _Query.GetEntities()
      ' No match gives Nothing, and only the first of several matches is returned.
      If _Col.Count = 0 Then Return Nothing
      Return _Col(0)
    End Function

    Public Function GetCategories() As IEntityCollection(Of Category)
      Return New CategoryQueryObject().GetEntities()
    End Function

#Region " Images "

    ''' <summary>
    ''' A 16 x 16 swatch of the category's colour with a darker border.
    ''' </summary>
    Public Function GetBitmap(ByVal ent As Category) As Bitmap
      ' The rectangle (2, 2, 11, 11) is filled, and then its 1-pixel outline covers pixels 2 to
      ' 13. That leaves a two-pixel transparent margin on every side of the 16-pixel image. The
      ' caller owns and disposes the returned bitmap.
      Dim bmp As New Bitmap(16, 16)
      Using g As Graphics = Graphics.FromImage(bmp)
        DrawSwatch(g, ent.Color, New Rectangle(2, 2, 11, 11))
      End Using
      Return bmp
    End Function

    ''' <summary>
    ''' The base image with a small swatch of the category's colour in its lower right corner.
    ''' </summary>
    Public Function GetBitmap(ByVal ent As Category, ByVal baseImage As Image) As Bitmap
      Dim bmp As New Bitmap(16, 16)
      Using g As Graphics = Graphics.FromImage(bmp)
        ' The base image is scaled to fill all 16 x 16 pixels. When it is Nothing, the result
        ' holds only the swatch.
        If baseImage IsNot Nothing Then g.DrawImage(baseImage, 0, 0, 16, 16)
        ' The outline of (8, 8, 7, 7) runs from pixel 8 to pixel 15, so the swatch ends exactly at
        ' the bottom and right edges.
        DrawSwatch(g, ent.Color, New Rectangle(8, 8, 7, 7))
      End Using
      Return bmp
    End Function

    ''' <summary>
    ''' The fill is drawn before the outline so the darker border from ControlPaint.Dark lies on top
    ''' of it. The brush and the pen are disposed after each use.
    ''' </summary>
    Private Sub DrawSwatch(ByVal g As Graphics, ByVal c As Color, ByVal r As Rectangle)
      Using b As New SolidBrush(c)
        g.FillRectangle(b, r)
      End Using
      Using p As New Pen(ControlPaint.Dark(c))
        g.DrawRectangle(p, r)
      End Using
    End Sub

#End Region

  End Class
End Namespace
