' Stands in for the XPTable grid library (not served by any registry): the table model, its rows,
' cells and row selection, written from what the program calls.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace Models

    ''' <summary>Which grid lines a Table draws. Columns Or Rows gives Both.</summary>
    <Flags()>
    Public Enum GridLines
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum

    ''' <summary>A cell position: row index and column index.</summary>
    Public Structure CellPos
        Public Sub New(row As Integer, column As Integer)
            Me.Row = row
            Me.Column = column
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
    End Structure

    ''' <summary>Holds the rows shown by a Table and which of them are selected.</summary>
    Public Class TableModel
        Inherits Component

        Public Sub New()
            Rows = New RowCollection(Me)
            Selections = New Selection(Me)
        End Sub

        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Selections As Selection

        ''' <summary>The table showing this model (set by Table.TableModel).</summary>
        Friend Property Table As Table

        Friend Sub OnRowsChanged()
            If Table IsNot Nothing Then Table.OnModelChanged()
        End Sub
    End Class

    ''' <summary>The rows of a TableModel; keeps each row's owner and index up to date.</summary>
    Public Class RowCollection
        Inherits Collection(Of Row)

        Private ReadOnly _model As TableModel

        Friend Sub New(model As TableModel)
            _model = model
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Row)
            If item.Model IsNot Nothing Then item.Model.Rows.Remove(item)
            item.Model = _model
            MyBase.InsertItem(index, item)
            Renumber(index)
            _model.OnRowsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim row As Row = Items(index)
            Dim wasSelected As Boolean = row.Selected
            row.Model = Nothing
            row.Selected = False
            row.Index = -1
            MyBase.RemoveItem(index)
            Renumber(index)
            _model.OnRowsChanged()
            If wasSelected Then _model.Selections.OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            Dim hadSelection As Boolean = False
            For Each row As Row In Items
                hadSelection = hadSelection Or row.Selected
                row.Model = Nothing
                row.Selected = False
                row.Index = -1
            Next
            MyBase.ClearItems()
            _model.OnRowsChanged()
            If hadSelection Then _model.Selections.OnChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As Row)
            RemoveItem(index)
            InsertItem(index, item)
        End Sub

        ''' <summary>Puts the rows in the given order (used when sorting).</summary>
        Friend Sub Reorder(sorted As IList(Of Row))
            Items.Clear()
            For Each row As Row In sorted
                Items.Add(row)
            Next
            Renumber(0)
            _model.OnRowsChanged()
        End Sub

        Private Sub Renumber(start As Integer)
            For i As Integer = start To Items.Count - 1
                Items(i).Index = i
            Next
        End Sub
    End Class

    ''' <summary>The selected rows of a TableModel. A cell selection selects its whole row.</summary>
    Public Class Selection

        Private ReadOnly _model As TableModel

        Friend Sub New(model As TableModel)
            _model = model
        End Sub

        Public Sub Clear()
            If SetRows(0, -1, False) Then OnChanged()
        End Sub

        ''' <summary>Selects the cell at pos (its row) and nothing else.</summary>
        Public Sub SelectCell(pos As CellPos)
            SelectCells(pos.Row, pos.Column, pos.Row, pos.Column)
        End Sub

        ''' <summary>Selects the rows from row1 to row2 (clamped to the rows there are) and nothing else.</summary>
        Public Sub SelectCells(row1 As Integer, column1 As Integer, row2 As Integer, column2 As Integer)
            If SetRows(Math.Min(row1, row2), Math.Max(row1, row2), False) Then OnChanged()
        End Sub

        ''' <summary>Adds the row of the cell to the selection.</summary>
        Public Sub AddCell(row As Integer, column As Integer)
            If row < 0 OrElse row >= _model.Rows.Count OrElse _model.Rows(row).Selected Then Return
            _model.Rows(row).Selected = True
            OnChanged()
        End Sub

        ''' <summary>Selects the rows first..last, keeping or dropping the others; True when anything changed.</summary>
        Friend Function SetRows(first As Integer, last As Integer, keepOthers As Boolean) As Boolean
            Dim changed As Boolean = False
            Dim rows As RowCollection = _model.Rows
            For i As Integer = 0 To rows.Count - 1
                Dim row As Row = rows(i)
                Dim want As Boolean = (row.Index >= first AndAlso row.Index <= last) OrElse (keepOthers AndAlso row.Selected)
                If row.Selected <> want Then
                    row.Selected = want
                    changed = True
                End If
            Next
            Return changed
        End Function

        ''' <summary>Flips the selection of one row.</summary>
        Friend Sub Toggle(row As Row)
            row.Selected = Not row.Selected
            OnChanged()
        End Sub

        ''' <summary>The selected rows in row order.</summary>
        Friend Function SelectedRows() As Row()
            Dim result As New List(Of Row)
            Dim rows As RowCollection = _model.Rows
            For i As Integer = 0 To rows.Count - 1
                If rows(i).Selected Then result.Add(rows(i))
            Next
            Return result.ToArray()
        End Function

        Friend Sub OnChanged()
            If _model.Table IsNot Nothing Then _model.Table.OnSelectionChanged()
        End Sub
    End Class

    ''' <summary>The font a row is drawn with.</summary>
    Public Class RowStyle
        Public Property Font As Font
    End Class

    ''' <summary>One row of a table: its cells and a caller's Tag.</summary>
    Public Class Row
        Implements IDisposable

        Public Sub New()
            Cells = New CellCollection(Me)
        End Sub

        Public ReadOnly Property Cells As CellCollection
        Public Property Tag As Object
        Public Property RowStyle As RowStyle
        ''' <summary>The row's position in its TableModel, -1 when it is in none.</summary>
        Public Property Index As Integer
            Get
                Return _index
            End Get
            Friend Set(value As Integer)
                _index = value
            End Set
        End Property
        Private _index As Integer = -1

        Friend Property Model As TableModel
        Friend Property Selected As Boolean

        Friend Sub OnCellChanged(cell As Cell, checkChanged As Boolean)
            If Model IsNot Nothing AndAlso Model.Table IsNot Nothing Then Model.Table.OnCellChanged(cell, checkChanged)
        End Sub

        ''' <summary>Takes the row out of its TableModel.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If Model IsNot Nothing Then Model.Rows.Remove(Me)
        End Sub
    End Class

    ''' <summary>The cells of a row, in column order.</summary>
    Public Class CellCollection
        Inherits Collection(Of Cell)

        Private ReadOnly _row As Row

        Friend Sub New(row As Row)
            _row = row
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Cell)
            item.Row = _row
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>One cell: text, data, image, check state and values to sort by.</summary>
    Public Class Cell

        Private _checked As Boolean

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Public Sub New(data As Object)
            Me.Data = data
            If TypeOf data Is String Then Text = CStr(data)
        End Sub

        Public Sub New(text As String, image As Image)
            Me.Text = text
            Me.Image = image
        End Sub

        Public Property Text As String
        Public Property Data As Object
        Public Property Image As Image
        Public Property SortValue1 As Object
        Public Property SortValue2 As Object
        Public Property Row As Row
            Get
                Return _row
            End Get
            Friend Set(value As Row)
                _row = value
            End Set
        End Property
        Private _row As Row

        ''' <summary>The check box state; a change raises the table's CellCheckChanged.</summary>
        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If _checked = value Then Return
                _checked = value
                If _row IsNot Nothing Then _row.OnCellChanged(Me, True)
            End Set
        End Property

        ''' <summary>The text shown: Text, else Data as text (dates as short dates; no text for images and lists).</summary>
        Friend Function DisplayText() As String
            If Not String.IsNullOrEmpty(Text) Then Return Text
            If TypeOf Data Is Date Then Return CDate(Data).ToShortDateString()
            If Data Is Nothing OrElse TypeOf Data Is Image OrElse (TypeOf Data Is IEnumerable AndAlso Not TypeOf Data Is String) Then Return String.Empty
            Return Data.ToString()
        End Function
    End Class

End Namespace
