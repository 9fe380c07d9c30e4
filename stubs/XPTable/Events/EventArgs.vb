' Stands in for the XPTable grid library (not served by any registry): the event data of a Table.
Imports XPTable.Models

Namespace Events

    ''' <summary>Data of Table.SelectionChanged.</summary>
    Public Class SelectionEventArgs
        Inherits EventArgs
        Public Sub New(tableModel As TableModel)
            Me.TableModel = tableModel
        End Sub
        Public ReadOnly Property TableModel As TableModel
    End Class

    ''' <summary>Data of Table.CellCheckChanged: the cell and its position.</summary>
    Public Class CellCheckBoxEventArgs
        Inherits EventArgs
        Public Sub New(cell As Cell, row As Integer, column As Integer)
            Me.Cell = cell
            Me.Row = row
            Me.Column = column
        End Sub
        Public ReadOnly Property Cell As Cell
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
    End Class

    ''' <summary>Data of Table.CellClick and CellDoubleClick: the mouse and the cell under it.</summary>
    Public Class CellMouseEventArgs
        Inherits MouseEventArgs
        Public Sub New(cell As Cell, table As Table, row As Integer, column As Integer, e As MouseEventArgs)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.Cell = cell
            Me.Table = table
            Me.Row = row
            Me.Column = column
        End Sub
        Public ReadOnly Property Cell As Cell
        Public ReadOnly Property Table As Table
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property CellPos As CellPos
            Get
                Return New CellPos(Row, Column)
            End Get
        End Property
    End Class

    ''' <summary>What a cell renderer needs to draw one cell (the background is already drawn).</summary>
    Public Class PaintCellEventArgs
        Inherits EventArgs
        Public Sub New(graphics As Graphics, cell As Cell, column As Column, cellRect As Rectangle, font As Font, foreColor As Color, selected As Boolean)
            Me.Graphics = graphics
            Me.Cell = cell
            Me.Column = column
            Me.CellRect = cellRect
            Me.Font = font
            Me.ForeColor = foreColor
            Me.Selected = selected
        End Sub
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Cell As Cell
        Public ReadOnly Property Column As Column
        Public ReadOnly Property CellRect As Rectangle
        Public ReadOnly Property Font As Font
        Public ReadOnly Property ForeColor As Color
        Public ReadOnly Property Selected As Boolean
    End Class

End Namespace
