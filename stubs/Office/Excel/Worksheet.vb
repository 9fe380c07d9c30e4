' Stands in for Microsoft Excel's Worksheet, Range, Interior and Font objects
' (Microsoft.Office.Interop.Excel), with only the members MelraLin.UI.Export.Excel calls. Each
' acts on a ClosedXML worksheet, so what the code writes is what Workbook.SaveAs saves.
Imports ClosedXML.Excel

Public Class Worksheet

    Private ReadOnly _app As Application
    ' First row and column of the range given to AutoFilter, 0 while none.
    Private _filterRow, _filterColumn As Integer

    Friend Sub New(app As Application, sheet As IXLWorksheet)
        _app = app
        Me.Sheet = sheet
    End Sub

    Friend ReadOnly Property Sheet As IXLWorksheet

    Public ReadOnly Property Application As Application
        Get
            Return _app
        End Get
    End Property

    ''' <summary>
    ''' All cells; Cells(row, column) is one cell, counted from 1.
    ''' </summary>
    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, Range.Kind.Cells, 0, 0)
        End Get
    End Property

    ''' <summary>
    ''' All rows; Rows(n) is row n.
    ''' </summary>
    Public ReadOnly Property Rows As Range
        Get
            Return New Range(Me, Range.Kind.Rows, 0, 0)
        End Get
    End Property

    ''' <summary>
    ''' All columns; Columns(n) is column n.
    ''' </summary>
    Public ReadOnly Property Columns As Range
        Get
            Return New Range(Me, Range.Kind.Columns, 0, 0)
        End Get
    End Property

    Friend Sub SetAutoFilter(row As Integer, column As Integer)
        _filterRow = row
        _filterColumn = column
    End Sub

    ''' <summary>
    ''' Lays the filter given to AutoFilter over the region it heads: its row and the used rows
    ''' below it, as far right as its row holds values. Runs before saving, when all rows are in.
    ''' </summary>
    Friend Sub ApplyAutoFilter()
        If _filterRow = 0 Then Return
        Dim lastColumn = Sheet.Row(_filterRow).LastCellUsed()
        If lastColumn Is Nothing Then Return
        Dim lastRow = Math.Max(_filterRow, Sheet.LastRowUsed().RowNumber())
        Sheet.Range(_filterRow, _filterColumn, lastRow, lastColumn.Address.ColumnNumber).SetAutoFilter()
    End Sub

End Class

''' <summary>
''' A cell, a row, a column or all of one kind of them on a worksheet.
''' </summary>
Public Class Range

    Friend Enum Kind
        Cells
        Rows
        Columns
        Cell
        Row
        Column
    End Enum

    Private ReadOnly _ws As Worksheet
    Private ReadOnly _kind As Kind
    Private ReadOnly _row, _column As Integer

    Friend Sub New(ws As Worksheet, kind As Kind, row As Integer, column As Integer)
        _ws = ws
        _kind = kind
        _row = row
        _column = column
    End Sub

    ''' <summary>
    ''' On Cells: the cell at (RowIndex, ColumnIndex). On Rows: row RowIndex. On Columns: column
    ''' RowIndex. Setting it sets the value of that cell.
    ''' </summary>
    Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
        Get
            Select Case _kind
                Case Kind.Cells : Return New Range(_ws, Kind.Cell, CInt(RowIndex), CInt(ColumnIndex))
                Case Kind.Rows : Return New Range(_ws, Kind.Row, CInt(RowIndex), 0)
                Case Kind.Columns : Return New Range(_ws, Kind.Column, 0, CInt(RowIndex))
            End Select
            Throw New NotSupportedException("Item of a single cell, row or column")
        End Get
        Set(value As Object)
            DirectCast(Item(RowIndex, ColumnIndex), Range).SetValue(value)
        End Set
    End Property

    ''' <summary>
    ''' Stores value in the cell as Excel takes typed input: text starting with "=" is a formula,
    ''' a leading apostrophe makes the rest text, anything else is stored as it is.
    ''' </summary>
    Private Sub SetValue(value As Object)
        If _kind <> Kind.Cell Then Throw New NotSupportedException("Value of more than one cell")
        Dim c = _ws.Sheet.Cell(_row, _column)
        Dim s = TryCast(value, String)
        If value Is Nothing OrElse value Is DBNull.Value Then
            c.Clear(XLClearOptions.Contents)
        ElseIf s IsNot Nothing AndAlso s.StartsWith("=") Then
            c.FormulaA1 = s.Substring(1)
        ElseIf s IsNot Nothing AndAlso s.StartsWith("'") Then
            c.SetValue(s.Substring(1))
            c.Style.IncludeQuotePrefix = True
        Else
            c.Value = XLCellValue.FromObject(value)
        End If
    End Sub

    ''' <summary>
    ''' The style of this range in ClosedXML.
    ''' </summary>
    Friend ReadOnly Property Style As IXLStyle
        Get
            Select Case _kind
                Case Kind.Cell : Return _ws.Sheet.Cell(_row, _column).Style
                Case Kind.Row : Return _ws.Sheet.Row(_row).Style
                Case Kind.Column : Return _ws.Sheet.Column(_column).Style
            End Select
            Return _ws.Sheet.Style
        End Get
    End Property

    Public ReadOnly Property Interior As Interior
        Get
            Return New Interior(Me)
        End Get
    End Property

    Public ReadOnly Property Font As Font
        Get
            Return New Font(Me)
        End Get
    End Property

    ''' <summary>
    ''' The angle of the text in degrees, counter-clockwise.
    ''' </summary>
    Public Property Orientation As Integer
        Get
            Return Style.Alignment.TextRotation
        End Get
        Set(value As Integer)
            Style.Alignment.TextRotation = value
        End Set
    End Property

    ''' <summary>
    ''' Fits the width of the columns to their content.
    ''' </summary>
    Public Sub AutoFit()
        Select Case _kind
            Case Kind.Columns : _ws.Sheet.ColumnsUsed().AdjustToContents()
            Case Kind.Column : _ws.Sheet.Column(_column).AdjustToContents()
            Case Else : Throw New NotSupportedException("AutoFit of rows or cells")
        End Select
    End Sub

    ''' <summary>
    ''' Turns on filtering with this range's first row as the header row, showing its dropdowns.
    ''' The filter covers the data below it when the workbook is saved. Criteria are not called
    ''' for: with none, no row is hidden.
    ''' </summary>
    Public Sub AutoFilter(Optional Field As Object = Nothing, Optional Criteria1 As Object = Nothing,
                          Optional [Operator] As XlAutoFilterOperator = XlAutoFilterOperator.xlAnd,
                          Optional Criteria2 As Object = Nothing, Optional VisibleDropDown As Object = Nothing)
        _ws.SetAutoFilter(Math.Max(_row, 1), Math.Max(_column, 1))
    End Sub

End Class

''' <summary>
''' The fill of a range.
''' </summary>
Public Class Interior

    Private ReadOnly _range As Range

    Friend Sub New(range As Range)
        _range = range
    End Sub

    ''' <summary>
    ''' The fill colour: a System.Drawing.Color or an OLE colour number.
    ''' </summary>
    Public Property Color As Object
        Get
            Return _range.Style.Fill.BackgroundColor.Color
        End Get
        Set(value As Object)
            Dim c As System.Drawing.Color = If(TypeOf value Is System.Drawing.Color, DirectCast(value, System.Drawing.Color), System.Drawing.ColorTranslator.FromOle(CInt(value)))
            _range.Style.Fill.BackgroundColor = XLColor.FromColor(c)
        End Set
    End Property

End Class

''' <summary>
''' The font of a range.
''' </summary>
Public Class Font

    Private ReadOnly _range As Range

    Friend Sub New(range As Range)
        _range = range
    End Sub

    Public Property Bold As Boolean
        Get
            Return _range.Style.Font.Bold
        End Get
        Set(value As Boolean)
            _range.Style.Font.Bold = value
        End Set
    End Property

    Public Property Italic As Boolean
        Get
            Return _range.Style.Font.Italic
        End Get
        Set(value As Boolean)
            _range.Style.Font.Italic = value
        End Set
    End Property

End Class
