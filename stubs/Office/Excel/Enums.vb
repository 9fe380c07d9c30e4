' Stands in for the Excel enumerations (Microsoft.Office.Interop.Excel) that
' MelraLin.UI.Export.Excel names; only the values it uses.

''' <summary>
''' The kind of new workbook Workbooks.Add makes.
''' </summary>
Public Enum XlWBATemplate
    xlWBATWorksheet
End Enum

''' <summary>
''' The sharing mode Workbook.SaveAs gives the file.
''' </summary>
Public Enum XlSaveAsAccessMode
    xlNoChange
End Enum

''' <summary>
''' How Range.AutoFilter joins its two criteria.
''' </summary>
Public Enum XlAutoFilterOperator
    xlAnd
End Enum
