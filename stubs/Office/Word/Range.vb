' Stands in for Microsoft Word's Range, Font, ParagraphFormat, Paragraphs and Paragraph objects
' (Microsoft.Office.Interop.Word), with only the members MelraLin.UI.Export.Word calls. A range
' is a whole story (main text, header, footer, table or cell), one paragraph, an insertion point
' or a field's code, and writes straight into the document's Open XML.
Imports DocumentFormat.OpenXml
Imports W = DocumentFormat.OpenXml.Wordprocessing

Public Class Range

    Private ReadOnly _doc As Document
    Private ReadOnly _story As OpenXmlCompositeElement
    Private ReadOnly _paragraph As W.Paragraph
    Private ReadOnly _point As InsertionPoint
    Private ReadOnly _field As Field

    Friend Sub New(doc As Document, story As OpenXmlCompositeElement)
        _doc = doc
        _story = story
    End Sub

    Friend Sub New(doc As Document, paragraph As W.Paragraph)
        _doc = doc
        _paragraph = paragraph
    End Sub

    Friend Sub New(doc As Document, point As InsertionPoint)
        _doc = doc
        _point = point
    End Sub

    Friend Sub New(doc As Document, field As Field)
        _doc = doc
        _field = field
    End Sub

    Friend ReadOnly Property Point As InsertionPoint
        Get
            If _point Is Nothing Then Throw New NotSupportedException("Only an insertion point is supported here")
            Return _point
        End Get
    End Property

    ''' <summary>
    ''' The paragraphs the range touches, in order.
    ''' </summary>
    Friend ReadOnly Property ParagraphList As List(Of W.Paragraph)
        Get
            If _story IsNot Nothing Then Return _story.Descendants(Of W.Paragraph)().ToList()
            If _paragraph IsNot Nothing Then Return New List(Of W.Paragraph) From {_paragraph}
            If _point IsNot Nothing Then Return New List(Of W.Paragraph) From {_point.Paragraph}
            Return New List(Of W.Paragraph)
        End Get
    End Property

    Friend ReadOnly Property FirstParagraph As W.Paragraph
        Get
            Return ParagraphList.First()
        End Get
    End Property

    Friend ReadOnly Property LastParagraph As W.Paragraph
        Get
            Return ParagraphList.Last()
        End Get
    End Property

    ''' <summary>
    ''' The runs wholly in the range.
    ''' </summary>
    Friend ReadOnly Property Runs As IEnumerable(Of W.Run)
        Get
            If _story IsNot Nothing Then Return _story.Descendants(Of W.Run)()
            If _paragraph IsNot Nothing Then Return _paragraph.Descendants(Of W.Run)()
            Return Enumerable.Empty(Of W.Run)()
        End Get
    End Property

    ''' <summary>
    ''' The paragraphs whose mark is in the range.
    ''' </summary>
    Friend ReadOnly Property Marks As IEnumerable(Of W.Paragraph)
        Get
            If _story IsNot Nothing OrElse _paragraph IsNot Nothing Then Return ParagraphList
            Return Enumerable.Empty(Of W.Paragraph)()
        End Get
    End Property

    ''' <summary>
    ''' The text, paragraphs ended by vbCr; a field's code. Setting it replaces the text of the
    ''' range (a story keeps its first paragraph's formatting), or inserts it at an insertion
    ''' point. vbCr or vbLf in the text starts a new paragraph, vbTab is a tab.
    ''' </summary>
    Public Property Text As String
        Get
            If _field IsNot Nothing Then Return _field.CodeText
            Return String.Join(vbCr, ParagraphList.Select(Function(p) ParagraphText(p)))
        End Get
        Set(value As String)
            If _field IsNot Nothing Then Throw New NotSupportedException("Setting a field's code")
            If _point IsNot Nothing Then
                _point.InsertText(value, _point.CurrentFormat)
                Return
            End If
            Dim p = _paragraph
            If p Is Nothing Then
                p = _story.Elements(Of W.Paragraph)().FirstOrDefault()
                If p Is Nothing Then p = AppendBlock(_story, New W.Paragraph())
                For Each c In _story.ChildElements.ToList()
                    If c IsNot p AndAlso Not TypeOf c Is W.SectionProperties AndAlso Not TypeOf c Is W.TableCellProperties Then c.Remove()
                Next
            End If
            For Each c In p.ChildElements.ToList()
                If Not TypeOf c Is W.ParagraphProperties Then c.Remove()
            Next
            Dim at As New InsertionPoint(p, Nothing)
            at.InsertText(value, at.CurrentFormat)
        End Set
    End Property

    Private Shared Function ParagraphText(p As W.Paragraph) As String
        Dim sb As New Text.StringBuilder
        For Each e In p.Descendants()
            If TypeOf e Is W.Text Then sb.Append(DirectCast(e, W.Text).Text)
            If TypeOf e Is W.TabChar Then sb.Append(vbTab)
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Adds block at the end of story (in the main text, before its last section properties).
    ''' </summary>
    Friend Shared Function AppendBlock(Of T As OpenXmlElement)(story As OpenXmlCompositeElement, block As T) As T
        Dim last = story.Elements(Of W.SectionProperties)().LastOrDefault()
        If last IsNot Nothing AndAlso TypeOf story Is W.Body Then
            last.InsertBeforeSelf(block)
        Else
            story.AppendChild(block)
        End If
        Return block
    End Function

    Public ReadOnly Property Font As Font
        Get
            Return New Font(Me)
        End Get
    End Property

    Public ReadOnly Property ParagraphFormat As ParagraphFormat
        Get
            Return New ParagraphFormat(ParagraphList)
        End Get
    End Property

    Public ReadOnly Property Paragraphs As Paragraphs
        Get
            Return New Paragraphs(_doc, Me, _story)
        End Get
    End Property

    ''' <summary>
    ''' Adds an empty paragraph after the range's last paragraph.
    ''' </summary>
    Public Sub InsertParagraphAfter()
        LastParagraph.InsertAfterSelf(New W.Paragraph())
    End Sub

    ''' <summary>
    ''' Adds a page break at the end of the range (at an insertion point: there), so what follows
    ''' starts on a new page (for DocumentCreator.InsertPageBreak).
    ''' </summary>
    Public Sub InsertBreak(Optional Type As WdBreakType = WdBreakType.wdPageBreak)
        Dim br As New W.Run(New W.Break With {.Type = W.BreakValues.Page})
        If _point IsNot Nothing Then _point.Insert(br) Else LastParagraph.AppendChild(br)
    End Sub

End Class

''' <summary>
''' The font of a range: setting a property sets it on every run and paragraph mark in it.
''' </summary>
Public Class Font

    Private ReadOnly _range As Range

    Friend Sub New(range As Range)
        _range = range
    End Sub

    Public Property Bold As Boolean
        Get
            Dim b = First(Of W.Bold)()
            Return b IsNot Nothing AndAlso (b.Val Is Nothing OrElse b.Val.Value)
        End Get
        Set(value As Boolean)
            Apply(Of W.Bold)(If(value, New W.Bold(), Nothing))
        End Set
    End Property

    ''' <summary>
    ''' The size in points; 10 where none is set.
    ''' </summary>
    Public Property Size As Single
        Get
            Dim s = First(Of W.FontSize)()
            Return If(s Is Nothing, 10, CSng(s.Val.Value) / 2)
        End Get
        Set(value As Single)
            Apply(Of W.FontSize)(New W.FontSize With {.Val = CInt(value * 2).ToString()})
        End Set
    End Property

    ''' <summary>
    ''' The run properties of the range's runs and paragraph marks, made where missing.
    ''' </summary>
    Private Iterator Function Targets() As IEnumerable(Of OpenXmlCompositeElement)
        For Each r In _range.Runs.ToList()
            If r.RunProperties Is Nothing Then r.PrependChild(New W.RunProperties())
            Yield r.RunProperties
        Next
        For Each p In _range.Marks.ToList()
            Dim pp = InsertionPoint.Properties(p)
            If pp.ParagraphMarkRunProperties Is Nothing Then pp.AddChild(New W.ParagraphMarkRunProperties())
            Yield pp.ParagraphMarkRunProperties
        Next
    End Function

    Private Sub Apply(Of T As OpenXmlElement)(value As T)
        For Each props In Targets()
            For Each old In props.Elements(Of T)().ToList()
                old.Remove()
            Next
            If value IsNot Nothing Then props.AddChild(value.CloneNode(True))
        Next
    End Sub

    Private Function First(Of T As OpenXmlElement)() As T
        Dim r = _range.Runs.FirstOrDefault()
        If r IsNot Nothing AndAlso r.RunProperties IsNot Nothing Then Return r.RunProperties.GetFirstChild(Of T)()
        Dim p = _range.ParagraphList.FirstOrDefault()
        If p IsNot Nothing AndAlso p.ParagraphProperties IsNot Nothing AndAlso p.ParagraphProperties.ParagraphMarkRunProperties IsNot Nothing Then
            Return p.ParagraphProperties.ParagraphMarkRunProperties.GetFirstChild(Of T)()
        End If
        Return Nothing
    End Function

End Class

''' <summary>
''' The paragraph formatting of a range's paragraphs.
''' </summary>
Public Class ParagraphFormat

    Private ReadOnly _paragraphs As List(Of W.Paragraph)

    Friend Sub New(paragraphs As List(Of W.Paragraph))
        _paragraphs = paragraphs
    End Sub

    Public Property Alignment As WdParagraphAlignment
        Get
            Dim pp = _paragraphs.First().ParagraphProperties
            Dim centered = pp IsNot Nothing AndAlso pp.Justification IsNot Nothing AndAlso pp.Justification.Val.Value = W.JustificationValues.Center
            Return If(centered, WdParagraphAlignment.wdAlignParagraphCenter, WdParagraphAlignment.wdAlignParagraphLeft)
        End Get
        Set(value As WdParagraphAlignment)
            For Each p In _paragraphs
                InsertionPoint.Properties(p).Justification = New W.Justification With {
                    .Val = If(value = WdParagraphAlignment.wdAlignParagraphCenter, W.JustificationValues.Center, W.JustificationValues.Left)}
            Next
        End Set
    End Property

    ''' <summary>
    ''' The space after each paragraph, in points.
    ''' </summary>
    Public Property SpaceAfter As Single
        Get
            Dim pp = _paragraphs.First().ParagraphProperties
            If pp Is Nothing OrElse pp.SpacingBetweenLines Is Nothing OrElse pp.SpacingBetweenLines.After Is Nothing Then Return 0
            Return CSng(pp.SpacingBetweenLines.After.Value) / 20
        End Get
        Set(value As Single)
            For Each p In _paragraphs
                Dim pp = InsertionPoint.Properties(p)
                If pp.SpacingBetweenLines Is Nothing Then pp.SpacingBetweenLines = New W.SpacingBetweenLines()
                pp.SpacingBetweenLines.After = CInt(value * 20).ToString()
            Next
        End Set
    End Property

End Class

''' <summary>
''' The paragraphs of a range.
''' </summary>
Public Class Paragraphs

    Private ReadOnly _doc As Document
    Private ReadOnly _range As Range
    Private ReadOnly _story As OpenXmlCompositeElement

    Friend Sub New(doc As Document, range As Range, story As OpenXmlCompositeElement)
        _doc = doc
        _range = range
        _story = story
    End Sub

    ''' <summary>
    ''' A new empty paragraph at the end of the range: after the last paragraph of a story, after
    ''' the paragraph of a paragraph or an insertion point.
    ''' </summary>
    Public Function Add() As Paragraph
        Dim p As New W.Paragraph()
        If _story IsNot Nothing Then
            Range.AppendBlock(_story, p)
        Else
            _range.LastParagraph.InsertAfterSelf(p)
        End If
        Return New Paragraph(_doc, p)
    End Function

End Class

''' <summary>
''' A paragraph of a document.
''' </summary>
Public Class Paragraph

    Private ReadOnly _doc As Document
    Private ReadOnly _paragraph As W.Paragraph

    Friend Sub New(doc As Document, paragraph As W.Paragraph)
        _doc = doc
        _paragraph = paragraph
    End Sub

    Public ReadOnly Property Range As Range
        Get
            Return New Range(_doc, _paragraph)
        End Get
    End Property

    Public ReadOnly Property Format As ParagraphFormat
        Get
            Return New ParagraphFormat(New List(Of W.Paragraph) From {_paragraph})
        End Get
    End Property

End Class

''' <summary>
''' A place between two pieces of content of a paragraph, where typed text and fields go.
''' </summary>
Friend Class InsertionPoint

    ' Content is inserted into Parent before Before, or at Parent's end when Before is Nothing.
    Private _parent As OpenXmlCompositeElement
    Private _before As OpenXmlElement

    Friend Sub New(parent As OpenXmlCompositeElement, before As OpenXmlElement)
        _parent = parent
        _before = before
    End Sub

    ''' <summary>
    ''' The start of paragraph p.
    ''' </summary>
    Friend Shared Function AtStart(p As W.Paragraph) As InsertionPoint
        Return New InsertionPoint(p, p.ChildElements.FirstOrDefault(Function(e) Not TypeOf e Is W.ParagraphProperties))
    End Function

    Friend ReadOnly Property Paragraph As W.Paragraph
        Get
            Return If(TryCast(_parent, W.Paragraph), _parent.Ancestors(Of W.Paragraph)().First())
        End Get
    End Property

    ''' <summary>
    ''' The paragraph properties of p, made when missing.
    ''' </summary>
    Friend Shared Function Properties(p As W.Paragraph) As W.ParagraphProperties
        If p.ParagraphProperties Is Nothing Then p.PrependChild(New W.ParagraphProperties())
        Return p.ParagraphProperties
    End Function

    ''' <summary>
    ''' The formatting text typed here takes: that of the run before, else that of the paragraph
    ''' mark.
    ''' </summary>
    Friend Function CurrentFormat() As W.RunProperties
        Dim e = If(_before Is Nothing, _parent.LastChild, _before.PreviousSibling())
        While e IsNot Nothing AndAlso Not TypeOf e Is W.Run
            e = e.PreviousSibling()
        End While
        If e IsNot Nothing Then Return DirectCast(e, W.Run).RunProperties
        Dim pp = Paragraph.ParagraphProperties
        If pp Is Nothing OrElse pp.ParagraphMarkRunProperties Is Nothing Then Return Nothing
        Return New W.RunProperties(pp.ParagraphMarkRunProperties.ChildElements.
            Where(Function(c) Not TypeOf c Is W.Inserted AndAlso Not TypeOf c Is W.Deleted).Select(Function(c) c.CloneNode(True)))
    End Function

    Friend Sub Insert(e As OpenXmlElement)
        If _before Is Nothing Then _parent.AppendChild(e) Else _before.InsertBeforeSelf(e)
    End Sub

    ''' <summary>
    ''' Inserts text here with the given formatting; vbCr, vbLf or vbCrLf starts a new paragraph,
    ''' vbTab is a tab. The point stays after the text.
    ''' </summary>
    Friend Sub InsertText(text As String, format As W.RunProperties)
        Dim lines = If(text, "").Replace(vbCrLf, vbCr).Replace(vbLf, vbCr).Split(CChar(vbCr))
        For i = 0 To lines.Length - 1
            If i > 0 Then SplitParagraph()
            If lines(i).Length = 0 Then Continue For
            Dim run As New W.Run()
            If format IsNot Nothing Then run.AppendChild(format.CloneNode(True))
            Dim parts = lines(i).Split(CChar(vbTab))
            For j = 0 To parts.Length - 1
                If j > 0 Then run.AppendChild(New W.TabChar())
                If parts(j).Length > 0 Then run.AppendChild(New W.Text(parts(j)) With {.Space = SpaceProcessingModeValues.Preserve})
            Next
            Insert(run)
        Next
    End Sub

    ''' <summary>
    ''' Ends the paragraph here: what follows moves into a new paragraph after it, formatted like
    ''' it (a section break stays with the later one), and the point goes to that one's start.
    ''' </summary>
    Friend Sub SplitParagraph()
        Dim p = Paragraph
        ' The first child of p that moves on.
        Dim top As OpenXmlElement = If(_before, _parent)
        While top.Parent IsNot p AndAlso top IsNot p
            top = top.Parent
        End While
        If top Is p Then
            top = Nothing
        ElseIf _before Is Nothing OrElse _parent IsNot p Then
            top = top.NextSibling()
        End If
        Dim q As New W.Paragraph()
        If p.ParagraphProperties IsNot Nothing Then
            q.AppendChild(p.ParagraphProperties.CloneNode(True))
            If p.ParagraphProperties.SectionProperties IsNot Nothing Then p.ParagraphProperties.SectionProperties.Remove()
        End If
        Dim moving = If(top Is Nothing, New List(Of OpenXmlElement), top.ElementsAfter().Prepend(top).ToList())
        For Each m In moving
            m.Remove()
            q.AppendChild(m)
        Next
        p.InsertAfterSelf(q)
        _parent = q
        _before = moving.FirstOrDefault()
    End Sub

End Class
