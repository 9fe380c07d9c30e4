' Shared helpers that subclasses such as the company creator call after filling a document: each
' appends to the end of the given document or, for headers and footers, walks every section. The
' Word application object oWord comes from the base class; AddFooter types through that
' application's active window and selection, so it writes into whichever document that window
' shows, while the horizontal lines go to wDoc's sections.
Namespace Processors.Creator

Public MustInherit Class DocumentCreator
    Inherits BaseWordProcessor

#Region "Methods"

    ''' <summary>
    ''' Add an blank line
    ''' </summary>
    Protected Sub InsertBlankLine(ByVal wDoc As Microsoft.Office.Interop.Word.Document)
        ' An empty, 8-point, non-bold paragraph serves as the spacer.
        Dim WP As New WordParagraph(wDoc, String.Empty, 8, False)
        WP.AddParagraphAtEnd()
    End Sub

    ''' <summary>
    ''' Ends the page at the end of the document, so what is added next starts a new page.
    ''' </summary>
    Protected Sub InsertPageBreak(ByVal wDoc As Microsoft.Office.Interop.Word.Document)
        ' Paragraphs.Add appends a fresh paragraph, so the break comes after all existing content.
        wDoc.Content.Paragraphs.Add().Range.InsertBreak(Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
    End Sub

    ''' <summary>
    ''' Add an header with the given name
    ''' </summary>
    ''' <param name="title">Hader Title</param>
    Protected Sub AddHeader(ByVal wDoc As Microsoft.Office.Interop.Word.Document, ByVal title As String)
        For Each s As Microsoft.Office.Interop.Word.Section In wDoc.Sections
            ' Setting the primary header's text replaces whatever it held; the horizontal line and
            ' the centring are then applied to that same range.
            s.Headers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text = title
            wDoc.InlineShapes.AddHorizontalLineStandard(s.Headers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range)
            With s.Headers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.ParagraphFormat
                .Alignment = Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphCenter
            End With

        Next
    End Sub

    ''' <summary>
    ''' Add an footer to the document
    ''' </summary>
    Protected Sub AddFooter(ByVal wDoc As Microsoft.Office.Interop.Word.Document)
        Dim numPagesField As Microsoft.Office.Interop.Word.WdFieldType = Microsoft.Office.Interop.Word.WdFieldType.wdFieldNumPages
        For Each s As Microsoft.Office.Interop.Word.Section In wDoc.Sections
            Dim pageField As Microsoft.Office.Interop.Word.WdFieldType = Microsoft.Office.Interop.Word.WdFieldType.wdFieldPage
            ' Moves the active window's view into the current page's footer so the Selection calls
            ' below type there.
            oWord.ActiveWindow.ActivePane.View.SeekView = Microsoft.Office.Interop.Word.WdSeekView.wdSeekCurrentPageFooter

            oWord.Selection.TypeParagraph()

            ' The typed footer reads date, tab, a fixed program title, two tabs, PAGE field, " /
            ' ", NUMPAGES field; on page 3 of 7 it ends with "3 / 7".
            oWord.ActiveWindow.Selection.TypeText(Now.Date.ToShortDateString)
            oWord.ActiveWindow.Selection.TypeText(vbTab)
            oWord.ActiveWindow.Selection.TypeText("Adressen Programma Pro")
            oWord.ActiveWindow.Selection.TypeText(vbTab)
            oWord.ActiveWindow.Selection.TypeText(vbTab)
            oWord.ActiveWindow.Selection.Fields.Add(oWord.Selection.Range, pageField)
            oWord.ActiveWindow.Selection.TypeText(" / ")
            oWord.ActiveWindow.Selection.Fields.Add(oWord.Selection.Range, numPagesField)

            wDoc.InlineShapes.AddHorizontalLineStandard(s.Footers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range)
        Next

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Target Folder to save the entities
    ''' </summary>
    Public Property TargetFolder As String

#End Region

End Class

End Namespace
