' Stands in for Microsoft Excel's Application object (Microsoft.Office.Interop.Excel.Application,
' ProgID "Excel.Application"), which needs Excel and COM, not to be had here. Only what
' MelraLin.UI.Export.Excel calls: Workbooks, ActiveWindow, Application and Quit. The workbooks are
' held in memory by ClosedXML and written as .xlsx files by Workbook.SaveAs.
Imports System.Runtime.InteropServices

<ProgId("Excel.Application")>
Public Class Application

    Private ReadOnly _workbooks As Workbooks

    Public Sub New()
        _workbooks = New Workbooks(Me)
    End Sub

    Public ReadOnly Property Workbooks As Workbooks
        Get
            Return _workbooks
        End Get
    End Property

    ''' <summary>
    ''' The application itself, as every object of the model reaches it.
    ''' </summary>
    Public ReadOnly Property Application As Application
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' The workbook last added, opened or activated; Nothing when none is open.
    ''' </summary>
    Friend Property ActiveWorkbook As Workbook

    ''' <summary>
    ''' The window of the active workbook, or Nothing when no workbook is open.
    ''' </summary>
    Public ReadOnly Property ActiveWindow As Window
        Get
            If ActiveWorkbook Is Nothing Then Return Nothing
            Return ActiveWorkbook.Window
        End Get
    End Property

    ''' <summary>
    ''' Closes every open workbook without saving it.
    ''' </summary>
    Public Sub Quit()
        _workbooks.CloseAll()
        ActiveWorkbook = Nothing
    End Sub

End Class

''' <summary>
''' The open workbooks of an Application.
''' </summary>
Public Class Workbooks

    Private ReadOnly _app As Application
    Private ReadOnly _books As New List(Of Workbook)

    Friend Sub New(app As Application)
        _app = app
    End Sub

    ''' <summary>
    ''' A new workbook with one empty worksheet, which becomes the active one.
    ''' </summary>
    Public Function Add(Optional Template As Object = Nothing) As Workbook
        Return Track(New Workbook(_app, New ClosedXML.Excel.XLWorkbook()))
    End Function

    ''' <summary>
    ''' Opens the workbook file at Filename; the other arguments keep their default.
    ''' </summary>
    Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing,
                         Optional Format As Object = Nothing, Optional Password As Object = Nothing, Optional WriteResPassword As Object = Nothing,
                         Optional IgnoreReadOnlyRecommended As Object = Nothing, Optional Origin As Object = Nothing, Optional Delimiter As Object = Nothing,
                         Optional Editable As Object = Nothing, Optional Notify As Object = Nothing, Optional Converter As Object = Nothing,
                         Optional AddToMru As Object = Nothing, Optional Local As Object = Nothing, Optional CorruptLoad As Object = Nothing) As Workbook
        Return Track(New Workbook(_app, New ClosedXML.Excel.XLWorkbook(Filename)))
    End Function

    Private Function Track(book As Workbook) As Workbook
        _books.Add(book)
        _app.ActiveWorkbook = book
        Return book
    End Function

    Friend Sub CloseAll()
        For Each b In _books
            b.Close()
        Next
        _books.Clear()
    End Sub

End Class

''' <summary>
''' The window of a workbook: freezing panes of its active sheet.
''' </summary>
Public Class Window

    Private ReadOnly _book As Workbook

    Friend Sub New(book As Workbook)
        _book = book
    End Sub

    ''' <summary>
    ''' The number of rows above the split.
    ''' </summary>
    Public Property SplitRow As Integer

    ''' <summary>
    ''' True freezes the rows above SplitRow of the active sheet, so they stay in view while
    ''' scrolling.
    ''' </summary>
    Public Property FreezePanes As Boolean
        Get
            Return _book.ActiveSheet.Sheet.SheetView.SplitRow > 0
        End Get
        Set(value As Boolean)
            _book.ActiveSheet.Sheet.SheetView.FreezeRows(If(value, SplitRow, 0))
        End Set
    End Property

End Class
