Imports System.Drawing.Printing
Imports System.Xml
Imports MelraLin.Printing.Labels.Sheets

Namespace IO
    ''' <summary>
    ''' Reads the sheet files that the sheet editor's LabelWriter writes:
    ''' MelraLinLabels / category[@name] / sheet[@name] with label_width, label_height,
    ''' label_columns, label_rows, label_row_spacing, label_column_spacing and
    ''' page_margins (left, right, top, bottom).
    ''' </summary>
    Public Class LabelReader

        Public Function Load(ByVal path As String) As IEnumerable(Of LabelSheet)
            Dim doc As New XmlDocument
            doc.XmlResolver = Nothing
            doc.Load(path)
            Return Load(doc)
        End Function

        Public Function Load(ByVal doc As XmlDocument) As IEnumerable(Of LabelSheet)
            Dim sheets As New List(Of LabelSheet)

            For Each category As XmlElement In doc.SelectNodes("/MelraLinLabels/category")
                For Each node As XmlElement In category.SelectNodes("sheet")
                    Dim sheet As New LabelSheet
                    sheet.Name = node.GetAttribute("name")
                    sheet.Category = category.GetAttribute("name")
                    ' The writer turns the numbers into text with the current culture; CInt reads them
                    ' back the same way.
                    sheet.Label = New Size(CInt(node("label_width").InnerText), CInt(node("label_height").InnerText))
                    sheet.Columns = CInt(node("label_columns").InnerText)
                    sheet.Rows = CInt(node("label_rows").InnerText)
                    sheet.LabelRowSpacing = CInt(node("label_row_spacing").InnerText)
                    sheet.LabelColumnSpacing = CInt(node("label_column_spacing").InnerText)

                    Dim margins As XmlElement = node("page_margins")
                    sheet.Margins = New Margins(CInt(margins("left").InnerText), CInt(margins("right").InnerText),
                                                CInt(margins("top").InnerText), CInt(margins("bottom").InnerText))
                    sheets.Add(sheet)
                Next
            Next

            Return sheets
        End Function

    End Class
End Namespace
