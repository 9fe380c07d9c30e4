' Stands in for the XPTable grid library (not served by any registry): the cell renderers and the
' drag-and-drop insertion mark.
Imports XPTable.Events

Namespace Renderers

    ''' <summary>Draws the content of one cell; a column's CreateDefaultRenderer gives one.</summary>
    Public Interface ICellRenderer
        Sub PaintCell(e As PaintCellEventArgs)
    End Interface

    ''' <summary>Draws a cell's image (16x16, at the left) and its text.</summary>
    Public Class TextCellRenderer
        Implements ICellRenderer

        Private ReadOnly _alignment As HorizontalAlignment

        Public Sub New(Optional alignment As HorizontalAlignment = HorizontalAlignment.Left)
            _alignment = alignment
        End Sub

        Public Sub PaintCell(e As PaintCellEventArgs) Implements ICellRenderer.PaintCell
            Dim r As Rectangle = e.CellRect
            r.Inflate(-2, 0)
            If e.Cell.Image IsNot Nothing Then
                Dim size As Integer = Math.Min(16, r.Height)
                e.Graphics.DrawImage(e.Cell.Image, r.X, r.Y + (r.Height - size) \ 2, size, size)
                r.X += size + 2
                r.Width -= size + 2
            End If
            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix
            If _alignment = HorizontalAlignment.Right Then flags = flags Or TextFormatFlags.Right
            If r.Width > 0 Then TextRenderer.DrawText(e.Graphics, e.Cell.DisplayText(), e.Font, r, e.ForeColor, flags)
        End Sub
    End Class

    ''' <summary>Draws a check box showing Cell.Checked, then the cell's text.</summary>
    Public Class CheckBoxCellRenderer
        Implements ICellRenderer

        ''' <summary>Where the box of a cell drawn in cellRect lies (also used to hit-test clicks).</summary>
        Public Shared Function BoxRect(cellRect As Rectangle) As Rectangle
            Dim size As Integer = Math.Min(13, cellRect.Height - 2)
            Return New Rectangle(cellRect.X + 3, cellRect.Y + (cellRect.Height - size) \ 2, size, size)
        End Function

        Public Sub PaintCell(e As PaintCellEventArgs) Implements ICellRenderer.PaintCell
            Dim box As Rectangle = BoxRect(e.CellRect)
            ControlPaint.DrawCheckBox(e.Graphics, box, If(e.Cell.Checked, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
            Dim r As New Rectangle(box.Right + 3, e.CellRect.Y, e.CellRect.Right - box.Right - 3, e.CellRect.Height)
            If r.Width > 0 Then TextRenderer.DrawText(e.Graphics, e.Cell.DisplayText(), e.Font, r, e.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
        End Sub
    End Class

    ''' <summary>Draws where dragged rows will be inserted, in ForeColor.</summary>
    Public Class DragDropRenderer
        Public Property ForeColor As Color = Color.Red

        Friend Sub PaintInsertMark(g As Graphics, left As Integer, right As Integer, y As Integer)
            Using p As New Pen(ForeColor, 2)
                g.DrawLine(p, left, y, right, y)
            End Using
        End Sub
    End Class

End Namespace
