' Writes a collection of label sheets to an XML file, grouped under category elements below a
' versioned root. Sheets are sorted by category and then by name, so each category's sheets arrive
' in one run. The loop opens a new category element only when the category changes. Each sheet
' element holds its label size, grid counts, spacings and page margins as child elements with text
' values, and the whole document is built in memory and saved once at the end.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Xml
Public Class LabelWriter
    ''' <summary>
    ''' Stored in the root's version attribute; the integer becomes the text 1 when it is assigned
    ''' to the attribute value.
    ''' </summary>
    Private Const MELRALIN_LABEL_VERSION As Integer = 1

    Public Sub New()
    End Sub

    Public Sub writeXML(Sheets As IEnumerable(Of FriendlyLabelSheet), path As String)
        Dim doc As XmlDocument = New XmlDocument()
        Dim category As XmlElement = Nothing
        Dim lastCategoryName As String = Nothing

        ' XML Declaration
        Dim xmlDeclaration As XmlDeclaration = doc.CreateXmlDeclaration("1.0", "utf-8", Nothing)

        ' Labels Root
        Dim labelsRoot As XmlElement = doc.CreateElement("MelraLinLabels")
        Dim labelsNameAttribute As XmlAttribute = doc.CreateAttribute("name")
        Dim labelsVersionAttribute As XmlAttribute = doc.CreateAttribute("version")
        labelsNameAttribute.Value = "NAAM"
        labelsVersionAttribute.Value = MELRALIN_LABEL_VERSION
        labelsRoot.Attributes.Append(labelsNameAttribute)
        labelsRoot.Attributes.Append(labelsVersionAttribute)

        doc.AppendChild(xmlDeclaration)
        doc.AppendChild(labelsRoot)

        ' Example: sheets in categories B, A, A come out as A, A, B, which gives two category
        ' elements, the first holding two sheets.
        For Each Label As FriendlyLabelSheet In Sheets.[Select](Function(l) l).OrderBy(Function(l) l.Category).ThenBy(Function(l) l.Name)
            Dim sheet As XmlNode
            Dim element As XmlElement
            Dim attribute As XmlAttribute

            ' On the first sheet the previous name is Nothing, which forces a category element;
            ' after that, a new one starts only when the sorted category differs from the previous
            ' sheet's category.
            If lastCategoryName <> Label.Category Or lastCategoryName Is Nothing Then
                category = doc.CreateElement("category")
                attribute = doc.CreateAttribute("name")
                attribute.Value = Label.Category
                category.Attributes.Append(attribute)
                labelsRoot.AppendChild(category)
            End If

            sheet = doc.CreateElement("sheet")
            attribute = doc.CreateAttribute("name")
            attribute.Value = Label.Name
            sheet.Attributes.Append(attribute)


            element = doc.CreateElement("label_width")
            element.InnerText = Label.Label.Width
            sheet.AppendChild(element)

            element = doc.CreateElement("label_height")
            element.InnerText = Label.Label.Height
            sheet.AppendChild(element)

            element = doc.CreateElement("label_columns")
            element.InnerText = Label.Columns
            sheet.AppendChild(element)

            element = doc.CreateElement("label_rows")
            element.InnerText = Label.Rows
            sheet.AppendChild(element)

            element = doc.CreateElement("label_row_spacing")
            element.InnerText = Label.LabelRowSpacing
            sheet.AppendChild(element)

            element = doc.CreateElement("label_column_spacing")
            element.InnerText = Label.LabelColumnSpacing
            sheet.AppendChild(element)

            Dim margin As XmlElement = doc.CreateElement("page_margins")

            element = doc.CreateElement("left")
            element.InnerText = Label.PageMargins.Left
            margin.AppendChild(element)
            element = doc.CreateElement("right")
            element.InnerText = Label.PageMargins.Right
            margin.AppendChild(element)
            element = doc.CreateElement("top")
            element.InnerText = Label.PageMargins.Top
            margin.AppendChild(element)
            element = doc.CreateElement("bottom")
            element.InnerText = Label.PageMargins.Bottom
            margin.AppendChild(element)

            sheet.AppendChild(margin)

            ' The category variable always refers to the element for the current run, because the
            ' first pass through the loop creates one.
            category.AppendChild(sheet)
            lastCategoryName = Label.Category
        Next

        ' Save writes the whole document to the given path in one step, replacing any existing
        ' file there.
        doc.Save(path)

    End Sub
End Class
