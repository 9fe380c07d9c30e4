Imports MelraLin.UI.Components.Events

Namespace Controls.ExtendedBasis
''' <summary>
''' A picture box (image shown at its own size, from the top left) on which, with EnableCropping,
''' a rectangle is selected by dragging with the left mouse button. SelectionChanged reports the
''' size while dragging, SelectionEnded follows the release, and GetCroppedImage returns the
''' selected part of the image.
''' </summary>
Public Class PictureBoxSelectable
    Inherits PictureBox

    Public Event SelectionChanged(ByVal sender As Object, ByVal e As SizeEventArgs)
    Public Event SelectionEnded(ByVal sender As Object, ByVal e As EventArgs)

    Private _start As Point
    Private _selection As Rectangle
    Private _selecting As Boolean

    Public Property EnableCropping As Boolean

    ''' <summary>
    ''' The selected part of the image (clipped to it); Nothing without an image or selection.
    ''' </summary>
    Public Function GetCroppedImage() As Bitmap
        If Image Is Nothing Then Return Nothing
        Dim rect As Rectangle = Rectangle.Intersect(_selection, New Rectangle(Point.Empty, Image.Size))
        If rect.Width <= 0 OrElse rect.Height <= 0 Then Return Nothing
        Dim result As New Bitmap(rect.Width, rect.Height)
        Using g As Graphics = Graphics.FromImage(result)
            g.DrawImage(Image, New Rectangle(Point.Empty, rect.Size), rect, GraphicsUnit.Pixel)
        End Using
        Return result
    End Function

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If Not EnableCropping OrElse e.Button <> MouseButtons.Left Then Return
        _selecting = True
        _start = e.Location
        _selection = New Rectangle(e.Location, Size.Empty)
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If Not _selecting Then Return
        _selection = Rectangle.FromLTRB(Math.Min(_start.X, e.X), Math.Min(_start.Y, e.Y), Math.Max(_start.X, e.X), Math.Max(_start.Y, e.Y))
        Invalidate()
        RaiseEvent SelectionChanged(Me, New SizeEventArgs(_selection.Size))
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If Not _selecting Then Return
        _selecting = False
        RaiseEvent SelectionEnded(Me, EventArgs.Empty)
    End Sub

    Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
        MyBase.OnPaint(pe)
        If EnableCropping AndAlso _selection.Width > 0 AndAlso _selection.Height > 0 Then
            Using p As New Pen(Color.Black) With {.DashStyle = Drawing2D.DashStyle.Dash}
                pe.Graphics.DrawRectangle(p, _selection)
            End Using
        End If
    End Sub

End Class
End Namespace
