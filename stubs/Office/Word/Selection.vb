' Stands in for Microsoft Word's Selection, Fields and Field objects
' (Microsoft.Office.Interop.Word), with only the members MelraLin.UI.Export.Word calls: typing at
' the insertion point, adding PAGE and NUMPAGES fields, and enumerating, selecting and replacing
' the fields (MERGEFIELD ...) of a document, simple or complex ones, as its Open XML holds them.
Imports DocumentFormat.OpenXml
Imports W = DocumentFormat.OpenXml.Wordprocessing

Public Class Selection

    Private ReadOnly _doc As Document
    Private _point As InsertionPoint
    Private _field As Field

    Friend Sub New(doc As Document)
        _doc = doc
    End Sub

    ''' <summary>
    ''' The insertion point: the start of the document until moved. A selected field is only
    ''' typed over or deleted: with overField it is removed first, the point taking its place.
    ''' </summary>
    Private Function Point(Optional overField As Boolean = False) As InsertionPoint
        If _field IsNot Nothing Then
            If Not overField Then Throw New NotSupportedException("A selected field is only typed over or deleted")
            _point = _field.Delete()
            _field = Nothing
        End If
        If _point Is Nothing Then _point = InsertionPoint.AtStart(_doc.Body.Descendants(Of W.Paragraph)().First())
        Return _point
    End Function

    Friend Sub SelectField(field As Field)
        _field = field
        _point = Nothing
    End Sub

    ''' <summary>
    ''' Moves to the start of the primary footer of the selection's section, or of the main text.
    ''' </summary>
    Friend Sub Seek(view As WdSeekView)
        Dim root As OpenXmlCompositeElement = _doc.Body
        If view = WdSeekView.wdSeekCurrentPageFooter Then
            root = New HeaderFooter(_doc, _doc.SectionOf(Point().Paragraph), True).Root
        End If
        _point = InsertionPoint.AtStart(root.Descendants(Of W.Paragraph)().First())
    End Sub

    ''' <summary>
    ''' The insertion point as a range.
    ''' </summary>
    Public ReadOnly Property Range As Range
        Get
            Return New Range(_doc, Point())
        End Get
    End Property

    ''' <summary>
    ''' Adds fields at the insertion point.
    ''' </summary>
    Public ReadOnly Property Fields As Fields
        Get
            Return New Fields(_doc, Point().Paragraph)
        End Get
    End Property

    ''' <summary>
    ''' Types text in place of the selected field (taking its formatting), or at the insertion
    ''' point.
    ''' </summary>
    Public Sub TypeText(Text As String)
        Dim format = If(_field IsNot Nothing, _field.Format, Nothing)
        Dim at = Point(True)
        at.InsertText(Text, If(format, at.CurrentFormat))
    End Sub

    ''' <summary>
    ''' Starts a new paragraph at the insertion point.
    ''' </summary>
    Public Sub TypeParagraph()
        Point(True).SplitParagraph()
    End Sub

    ''' <summary>
    ''' Removes the selected field.
    ''' </summary>
    Public Sub Delete()
        If _field Is Nothing Then Throw New NotSupportedException("Delete with nothing selected")
        Point(True)
    End Sub

End Class

''' <summary>
''' The fields of a story, in document order; Add inserts one.
''' </summary>
Public Class Fields
    Implements IEnumerable

    Private ReadOnly _doc As Document
    Private ReadOnly _root As OpenXmlElement

    Friend Sub New(doc As Document, root As OpenXmlElement)
        _doc = doc
        _root = root
    End Sub

    ''' <summary>
    ''' Inserts a PAGE or NUMPAGES field at the insertion point Range. Its result is left for the
    ''' reader to compute when laying out pages.
    ''' </summary>
    Public Function Add(Range As Range, Type As WdFieldType) As Field
        Dim at = Range.Point
        Dim format = at.CurrentFormat
        Dim code = If(Type = WdFieldType.wdFieldPage, " PAGE ", " NUMPAGES ")
        Dim runs As New List(Of W.Run)
        For Each e As OpenXmlElement In {New W.FieldChar With {.FieldCharType = W.FieldCharValues.Begin, .Dirty = True},
                                         New W.FieldCode(code) With {.Space = SpaceProcessingModeValues.Preserve},
                                         New W.FieldChar With {.FieldCharType = W.FieldCharValues.Separate},
                                         New W.FieldChar With {.FieldCharType = W.FieldCharValues.End}}
            Dim r As New W.Run()
            If format IsNot Nothing Then r.AppendChild(format.CloneNode(True))
            r.AppendChild(e)
            at.Insert(r)
            runs.Add(r)
        Next
        Return New Field(_doc, runs)
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Dim found As New List(Of Field)
        Dim depth As Integer
        Dim current As List(Of W.Run) = Nothing
        Scan(_root, found, depth, current)
        Return found.GetEnumerator()
    End Function

    ''' <summary>
    ''' Collects the outermost fields under e: each simple field, and the runs of each complex one
    ''' from its begin to its end mark. Shapes' text (alternate content) is another story.
    ''' </summary>
    Private Sub Scan(e As OpenXmlElement, found As List(Of Field), ByRef depth As Integer, ByRef current As List(Of W.Run))
        For Each c In e.ChildElements
            If TypeOf c Is W.SimpleField Then
                If depth = 0 Then found.Add(New Field(_doc, DirectCast(c, W.SimpleField)))
            ElseIf TypeOf c Is W.Run Then
                Dim marks = c.Elements(Of W.FieldChar)().Select(Function(f) f.FieldCharType.Value).ToList()
                If marks.Contains(W.FieldCharValues.Begin) Then
                    If depth = 0 Then current = New List(Of W.Run)
                    depth += 1
                End If
                If current IsNot Nothing Then current.Add(DirectCast(c, W.Run))
                If marks.Contains(W.FieldCharValues.End) AndAlso depth > 0 Then
                    depth -= 1
                    If depth = 0 Then
                        found.Add(New Field(_doc, current))
                        current = Nothing
                    End If
                End If
            ElseIf c.HasChildren AndAlso Not TypeOf c Is AlternateContent Then
                Scan(c, found, depth, current)
            End If
        Next
    End Sub

End Class

''' <summary>
''' A field of a document.
''' </summary>
Public Class Field

    Private ReadOnly _doc As Document
    Private ReadOnly _simple As W.SimpleField
    Private ReadOnly _runs As List(Of W.Run)

    Friend Sub New(doc As Document, simple As W.SimpleField)
        _doc = doc
        _simple = simple
    End Sub

    Friend Sub New(doc As Document, runs As List(Of W.Run))
        _doc = doc
        _runs = runs
    End Sub

    ''' <summary>
    ''' The field's code, such as " MERGEFIELD CON_NAME \* MERGEFORMAT ".
    ''' </summary>
    Public ReadOnly Property Code As Range
        Get
            Return New Range(_doc, Me)
        End Get
    End Property

    Friend ReadOnly Property CodeText As String
        Get
            If _simple IsNot Nothing Then Return _simple.Instruction.Value
            ' The code of the outer field: its instruction text before its separator, without
            ' that of fields nested in it.
            Dim sb As New Text.StringBuilder
            Dim depth = 0
            For Each r In _runs
                For Each c In r.ChildElements
                    Dim fc = TryCast(c, W.FieldChar)
                    If fc IsNot Nothing Then
                        If fc.FieldCharType.Value = W.FieldCharValues.Begin Then depth += 1
                        If fc.FieldCharType.Value = W.FieldCharValues.End Then depth -= 1
                        If fc.FieldCharType.Value = W.FieldCharValues.Separate AndAlso depth = 1 Then Return sb.ToString()
                    ElseIf TypeOf c Is W.FieldCode AndAlso depth = 1 Then
                        sb.Append(DirectCast(c, W.FieldCode).Text)
                    End If
                Next
            Next
            Return sb.ToString()
        End Get
    End Property

    ''' <summary>
    ''' The formatting of the field's result (else of its first run), which text typed over it
    ''' takes.
    ''' </summary>
    Friend ReadOnly Property Format As W.RunProperties
        Get
            Dim runs = If(_simple IsNot Nothing, _simple.Descendants(Of W.Run)().ToList(), _runs)
            Dim shown = runs.FirstOrDefault(Function(r) r.Elements(Of W.Text)().Any())
            If shown IsNot Nothing Then Return shown.RunProperties
            Return If(runs.Count > 0, runs(0).RunProperties, Nothing)
        End Get
    End Property

    ''' <summary>
    ''' Selects the field in its document's window.
    ''' </summary>
    Public Sub [Select]()
        _doc.Window.Selection.SelectField(Me)
    End Sub

    ''' <summary>
    ''' Removes the field from its document and gives the place where it stood.
    ''' </summary>
    Friend Function Delete() As InsertionPoint
        Dim first As OpenXmlElement = If(_simple, CType(_runs(0), OpenXmlElement))
        If _runs IsNot Nothing Then
            For Each r In _runs.Skip(1)
                r.Remove()
            Next
        End If
        Dim at As New InsertionPoint(DirectCast(first.Parent, OpenXmlCompositeElement), first.NextSibling())
        first.Remove()
        Return at
    End Function

End Class
