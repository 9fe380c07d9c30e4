' Fills worksheet rows for Contact exports. InsertHeader writes each field's Name and InsertRow
' writes each field's Value into consecutive columns of the given row, starting at column 1 and
' following the order of Fields. FormatData is applied to every cell.
Imports MelraLin.Domain.Entities
Namespace Processors.Excel
    Public Class ContactExcelCreator
        Inherits ExcelCreator(Of Contact)
        Protected Overrides Sub InsertHeader(ws As Microsoft.Office.Interop.Excel.Worksheet, rowNum As Integer)
            Dim col As Integer = 1
            For Each field In Fields
                ws.Cells(rowNum, col) = FormatData(field.Name())
                col = col + 1
            Next
        End Sub

        Protected Overrides Sub InsertRow(ws As Microsoft.Office.Interop.Excel.Worksheet, rowNum As Integer, ent As Contact)
            Dim col As Integer = 1
            For Each field In Fields
                ws.Cells(rowNum, col) = FormatData(field.Value(ent))
                col = col + 1
            Next
        End Sub
    End Class
End Namespace
