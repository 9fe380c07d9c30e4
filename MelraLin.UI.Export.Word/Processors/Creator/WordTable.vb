Namespace Processors.Creator

Public Class WordTable

    Public Sub New()
        Me.Size = 10
    End Sub

    Public Property wDoc As Microsoft.Office.Interop.Word.Document
    ''' <summary>
    ''' Ordered label/value rows; rows are written in the order they were added.
    ''' </summary>
    Public Property Values As New List(Of KeyValuePair(Of String, String))
    Public Property Size As Integer

    ''' <summary>
    ''' Adds the rows as a two-column table (label, value) at the end of the document, in Size
    ''' points, followed by an empty paragraph like WordParagraph.AddParagraphAtEnd.
    ''' </summary>
    Public Sub AddTableAtEnd()
        Dim t = wDoc.Tables.Add(wDoc.Content.Paragraphs.Add().Range, Values.Count, 2)
        For i = 0 To Values.Count - 1
            t.Cell(i + 1, 1).Range.Text = Values(i).Key
            t.Cell(i + 1, 2).Range.Text = Values(i).Value
        Next
        t.Range.Font.Size = Size
    End Sub

End Class

End Namespace
