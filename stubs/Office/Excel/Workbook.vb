' Stands in for Microsoft Excel's Workbook and Sheets objects (Microsoft.Office.Interop.Excel),
' with only the members MelraLin.UI.Export.Excel calls. A ClosedXML workbook holds the content;
' SaveAs writes it as an .xlsx file.
Imports ClosedXML.Excel

Public Class Workbook

    Private ReadOnly _app As Application
    Private ReadOnly _book As XLWorkbook
    Private ReadOnly _sheets As New List(Of Worksheet)

    Friend Sub New(app As Application, book As XLWorkbook)
        _app = app
        _book = book
        ' A new workbook holds one worksheet.
        If _book.Worksheets.Count = 0 Then _book.AddWorksheet("Sheet1")
        For Each s In _book.Worksheets
            _sheets.Add(New Worksheet(app, s))
        Next
        Window = New Window(Me)
    End Sub

    Public ReadOnly Property Application As Application
        Get
            Return _app
        End Get
    End Property

    Public ReadOnly Property Worksheets As Sheets
        Get
            Return New Sheets(_sheets)
        End Get
    End Property

    Friend ReadOnly Property Window As Window

    Friend ReadOnly Property ActiveSheet As Worksheet
        Get
            Dim active = _book.Worksheets.FirstOrDefault(Function(s) s.TabActive)
            Return If(active Is Nothing, _sheets(0), _sheets(active.Position - 1))
        End Get
    End Property

    ''' <summary>
    ''' Makes this the application's active workbook.
    ''' </summary>
    Public Sub Activate()
        _app.ActiveWorkbook = Me
    End Sub

    ''' <summary>
    ''' Writes the workbook as an .xlsx file at Filename (".xlsx" is added to a name without it).
    ''' The other arguments keep their default.
    ''' </summary>
    Public Sub SaveAs(Filename As String, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing,
                      Optional WriteResPassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing,
                      Optional CreateBackup As Object = Nothing, Optional AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange,
                      Optional ConflictResolution As Object = Nothing, Optional AddToMru As Object = Nothing,
                      Optional TextCodepage As Object = Nothing, Optional TextVisualLayout As Object = Nothing, Optional Local As Object = Nothing)
        Dim ext = IO.Path.GetExtension(Filename).ToLowerInvariant
        If ext <> ".xlsx" AndAlso ext <> ".xlsm" Then Filename &= ".xlsx"
        For Each s In _sheets
            s.ApplyAutoFilter()
        Next
        _book.SaveAs(Filename)
    End Sub

    Friend Sub Close()
        _book.Dispose()
    End Sub

End Class

''' <summary>
''' The worksheets of a workbook, by 1-based position or by name.
''' </summary>
Public Class Sheets
    Implements IEnumerable

    Private ReadOnly _sheets As List(Of Worksheet)

    Friend Sub New(sheets As List(Of Worksheet))
        _sheets = sheets
    End Sub

    Default Public ReadOnly Property Item(Index As Object) As Object
        Get
            If TypeOf Index Is String Then Return _sheets.First(Function(s) String.Equals(s.Sheet.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
            Return _sheets(CInt(Index) - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return _sheets.GetEnumerator()
    End Function

End Class
