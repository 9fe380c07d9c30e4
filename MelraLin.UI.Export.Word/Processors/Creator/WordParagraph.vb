' Holds one paragraph's text, font size and bold flag and appends it to the end of its document.
Namespace Processors.Creator

Public Class WordParagraph

    Public Sub New()
        Me.Size = 14
    End Sub

    Public Sub New(ByVal doc As Microsoft.Office.Interop.Word.Document, ByVal text As String, ByVal size As Integer, ByVal bold As Boolean)
        ' 14 is the default size, overwritten just below by the size argument.
        Me.Size = 14
        Me.wDoc = doc
        Me.Text = text
        Me.Size = size
        Me.Bold = bold
    End Sub

    Public Property wDoc As Microsoft.Office.Interop.Word.Document
    Public Property Text As String
    Public Property Size As Integer
    Public Property Bold As Boolean

    ''' <summary>
    ''' Addd the paragraph at the end of the document
    ''' </summary>
    Public Sub AddParagraphAtEnd()
        With wDoc.Content.Paragraphs.Add()
            .Range.Text = Text
            .Range.Font.Bold = Bold
            .Range.Font.Size = Size
            .Format.SpaceAfter = 8
            ' Leaves an empty paragraph after the text so the next appended content starts on its
            ' own line.
            .Range.InsertParagraphAfter()
        End With
    End Sub


End Class

End Namespace
