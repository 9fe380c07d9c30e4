Imports MelraLin.Domain.Enums
Imports XPTable.Models

Namespace Events

    ''' <summary>
    ''' Raised by EntityTable before a column is added to its ColumnModel: the EntityColumns key and
    ''' the Column made for it, which a handler may still change (image, comparer).
    ''' </summary>
    Public Class ColumnEventArgs
        Inherits EventArgs

        Public Sub New(ByVal columnType As EntityColumns, ByVal column As Column)
            Me.ColumnType = columnType
            Me.Column = column
        End Sub

        Public ReadOnly Property ColumnType As EntityColumns
        Public ReadOnly Property Column As Column
    End Class

    ''' <summary>
    ''' A click on a table row, with the entity the row shows.
    ''' </summary>
    Public Class CellMouseObjectEventArgs(Of T)
        Inherits MouseEventArgs

        Public Sub New(ByVal obj As T, ByVal e As MouseEventArgs)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.Object = obj
        End Sub

        Public ReadOnly Property [Object] As T
    End Class

    ''' <summary>
    ''' A size, e.g. of the selection of a PictureBoxSelectable.
    ''' </summary>
    Public Class SizeEventArgs
        Inherits EventArgs

        Public Sub New(ByVal size As Size)
            Me.Size = size
        End Sub

        Public ReadOnly Property Size As Size
    End Class

End Namespace
