Imports XPTable.Events
Imports XPTable.Renderers

Namespace Controls.XPTableExtensions
''' <summary>
''' Paints the colours in a cell's Data (a list of colours, e.g. of its categories) as small
''' boxes side by side.
''' </summary>
Public Class ColorsRenderer
    Implements ICellRenderer

    Private Const BOX_SPACING As Integer = 2

    Public Sub PaintCell(ByVal e As PaintCellEventArgs) Implements ICellRenderer.PaintCell
        Dim colors As IEnumerable(Of Color) = TryCast(e.Cell.Data, IEnumerable(Of Color))
        If colors Is Nothing Then Return
        Dim size As Integer = Math.Max(0, Math.Min(12, e.CellRect.Height - 4))
        Dim x As Integer = e.CellRect.X + BOX_SPACING
        Dim y As Integer = e.CellRect.Y + (e.CellRect.Height - size) \ 2
        For Each c As Color In colors
            If x + size > e.CellRect.Right Then Exit For
            Using b As New SolidBrush(c)
                e.Graphics.FillRectangle(b, x, y, size, size)
            End Using
            e.Graphics.DrawRectangle(Pens.Gray, x, y, size, size)
            x += size + BOX_SPACING
        Next
    End Sub

End Class
End Namespace
