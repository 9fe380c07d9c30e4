' Produces a workbook of entities through Excel interop and saves it to Path. Export adds a
' one-sheet workbook, writes a timestamp line on row 1 and the column headers on row 2, then
' freezes panes at row 2 and puts an AutoFilter on it. The subclass then fills one row per entity
' from row 3 on, while progress is raised for each entity. After auto-fitting the columns, Export
' saves the file and calls Quit whether SaveAs succeeds or fails, so an instance can export only
' once.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Components.Windows
Imports MelraLin.UI.Common.Helpers
Imports System.ComponentModel
Namespace Processors.Excel
    Public MustInherit Class ExcelCreator(Of T As EntityBase)
        Inherits BaseExcelProcessor
        Public Property Path As String
        Public Property HeaderBackGroundColor As Color = Color.FromArgb(155, 187, 89)
        Public Property Fields As IEnumerable(Of ExportField(Of T))

        Protected MustOverride Sub InsertHeader(ByVal ws As Microsoft.Office.Interop.Excel.Worksheet, ByVal rowNum As Integer)
        Protected MustOverride Sub InsertRow(ByVal ws As Microsoft.Office.Interop.Excel.Worksheet, ByVal rowNum As Integer, ByVal ent As T)
        Public Sub Export(ByVal ents As IEnumerable(Of T))
            ' ents is enumerated here, by the loop, and by ents.Count in every progress message,
            ' so it must be a sequence that can be enumerated repeatedly.
            Dim aantallen = ents.Count
            Dim percentagePerRecord As Double = 100 / aantallen
            Dim index As Integer = 1
            oExcelBook = oExcel.Workbooks.Add(Microsoft.Office.Interop.Excel.XlWBATemplate.xlWBATWorksheet)
            ' Worksheets is 1-based, so index 1 is the single sheet that xlWBATWorksheet creates.
            Dim ws As Microsoft.Office.Interop.Excel.Worksheet = CType(oExcelBook.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
            Dim rowNum As Integer = 1
            InsertInfoHeader(ws, rowNum)
            ApplyInfoHeaderStyle(ws, rowNum)
            rowNum = rowNum + 1
            InsertHeader(ws, rowNum)
            ApplyHeaderStyle(ws, rowNum)
            SplitRow(ws, rowNum)
            ApplyRowFilter(ws, rowNum)
            rowNum = rowNum + 1
            For Each ent In ents
                ' Assigning the Double to Integer rounds it: with 3 entities, p reads 33, 67 and
                ' 100. The clamp keeps a rounded value from passing 100.
                Dim p As Integer = percentagePerRecord * index
                If p > 100 Then p = 100
                OnProgressChanged(New ProgressChangedEventArgs(p, String.Format("{0} ({1} / {2})", ent.ToString, index, ents.Count)))
                InsertRow(ws, rowNum, ent)
                rowNum = rowNum + 1
                index = index + 1
            Next
            ' Runs after all rows are written, so column widths fit the data as well as the
            ' headers.
            ws.Columns.AutoFit()
            Try
                SaveAs(Path)
            Catch ex As Exception
                Quit()
                Throw
            End Try
            Quit()

        End Sub

        Private Sub InsertInfoHeader(ByVal ws As Microsoft.Office.Interop.Excel.Worksheet, ByVal rowNum As Integer)
            ' Date and time use the current culture's short formats.
            ws.Cells(rowNum, 1) = String.Format("Adressen Programma Pro - {0} - {1}", DateTime.Now.ToShortDateString, DateTime.Now.ToShortTimeString)
        End Sub

        Private Sub SplitRow(ByVal ws As Microsoft.Office.Interop.Excel.Worksheet, ByVal rowNum As Integer)
            ' Freezing at the header row keeps rows 1 and 2 visible while the data scrolls.
            ws.Application.ActiveWindow.SplitRow = rowNum
            ws.Application.ActiveWindow.FreezePanes = True
        End Sub

        Private Sub ApplyRowFilter(ByVal ws As Microsoft.Office.Interop.Excel.Worksheet, ByVal rowNum As Integer)
            Dim r As Microsoft.Office.Interop.Excel.Range = ws.Rows(rowNum)
            ' Field 1 with no criteria only switches on the AutoFilter drop-downs for the header
            ' row; the final True is VisibleDropDown.
            r.AutoFilter(1, [Type].Missing, Microsoft.Office.Interop.Excel.XlAutoFilterOperator.xlAnd, [Type].Missing, True)
        End Sub

        Private Sub ApplyInfoHeaderStyle(ByVal ws As Microsoft.Office.Interop.Excel.Worksheet, ByVal rowNum As Integer)
            Dim r As Microsoft.Office.Interop.Excel.Range = ws.Rows(rowNum)
            r.Interior.Color = HeaderBackGroundColor
            r.Font.Italic = True
            r.Font.Bold = True
        End Sub

        Private Sub ApplyHeaderStyle(ByVal ws As Microsoft.Office.Interop.Excel.Worksheet, ByVal rowNum As Integer)
            Dim r As Microsoft.Office.Interop.Excel.Range = ws.Rows(rowNum)
            r.Interior.Color = HeaderBackGroundColor
            r.Font.Bold = True
            ' Header text is rotated 45 degrees.
            r.Orientation = 45
        End Sub

        Protected Function FormatData(ByVal str As String) As String
            ' Text starting with =, +, - or @ would be read by Excel as a formula, so it gets a
            ' leading apostrophe and stays literal: =SUM(A1) is written as '=SUM(A1). Nothing and
            ' empty strings pass through unchanged.
            If str Is Nothing OrElse str.Length = 0 OrElse "=+-@".IndexOf(str(0)) < 0 Then
                Return str
            Else
                Return "'" & str
            End If
        End Function
    End Class
End Namespace
