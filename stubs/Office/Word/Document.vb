' Stands in for Microsoft Word's Document, Sections, Section, HeadersFooters, HeaderFooter,
' InlineShapes, Tables, Table and Cell objects (Microsoft.Office.Interop.Word), with only the
' members MelraLin.UI.Export.Word calls. A document is an Open XML package in memory; what the
' code writes into it is what SaveAs writes to the .docx file.
Imports System.IO
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports W = DocumentFormat.OpenXml.Wordprocessing

Public Class Document

    Private ReadOnly _app As Application
    Private ReadOnly _stream As New MemoryStream()
    Private ReadOnly _package As WordprocessingDocument

    ''' <summary>
    ''' A blank document: one empty paragraph on an A4 page.
    ''' </summary>
    Public Sub New()
        _package = WordprocessingDocument.Create(_stream, WordprocessingDocumentType.Document)
        _package.AddMainDocumentPart().Document = New W.Document(New W.Body(New W.Paragraph(),
            New W.SectionProperties(New W.PageSize With {.Width = 11906UI, .Height = 16838UI},
                                    New W.PageMargin With {.Top = 1440, .Right = 1440UI, .Bottom = 1440, .Left = 1440UI, .Header = 708UI, .Footer = 708UI, .Gutter = 0UI})))
        Window = New Window(Me)
    End Sub

    Friend Sub New(app As Application)
        Me.New()
        _app = app
    End Sub

    ''' <summary>
    ''' The content of the file at path; with asNew, a template becomes a plain document.
    ''' </summary>
    Friend Sub New(app As Application, path As String, asNew As Boolean)
        _app = app
        Dim bytes = File.ReadAllBytes(path)
        _stream.Write(bytes, 0, bytes.Length)
        _package = WordprocessingDocument.Open(_stream, True)
        If asNew AndAlso _package.DocumentType = WordprocessingDocumentType.Template Then
            _package.ChangeDocumentType(WordprocessingDocumentType.Document)
        End If
        Window = New Window(Me)
    End Sub

    Friend ReadOnly Property Window As Window

    Friend ReadOnly Property MainPart As MainDocumentPart
        Get
            Return _package.MainDocumentPart
        End Get
    End Property

    Friend ReadOnly Property Body As W.Body
        Get
            Return MainPart.Document.Body
        End Get
    End Property

    ''' <summary>
    ''' The whole main text.
    ''' </summary>
    Public ReadOnly Property Content As Range
        Get
            Return New Range(Me, Body)
        End Get
    End Property

    ''' <summary>
    ''' The fields of the main text, in document order.
    ''' </summary>
    Public ReadOnly Property Fields As Fields
        Get
            Return New Fields(Me, Body)
        End Get
    End Property

    Public ReadOnly Property Sections As Sections
        Get
            Return New Sections(Me)
        End Get
    End Property

    Public ReadOnly Property InlineShapes As InlineShapes
        Get
            Return New InlineShapes()
        End Get
    End Property

    Public ReadOnly Property Tables As Tables
        Get
            Return New Tables(Me)
        End Get
    End Property

    ''' <summary>
    ''' Makes this the application's active document.
    ''' </summary>
    Public Sub Activate()
        If _app IsNot Nothing Then _app.ActiveDocument = Me
    End Sub

    ''' <summary>
    ''' Writes the document as a .docx file at FileName, replacing a file that is there.
    ''' ".docx" is added to a name without a Word extension. The other arguments keep their
    ''' default.
    ''' </summary>
    Public Sub SaveAs(FileName As Object, Optional FileFormat As Object = Nothing, Optional LockComments As Object = Nothing,
                      Optional Password As Object = Nothing, Optional AddToRecentFiles As Object = Nothing,
                      Optional WritePassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing,
                      Optional EmbedTrueTypeFonts As Object = Nothing, Optional SaveNativePictureFormat As Object = Nothing,
                      Optional SaveFormsData As Object = Nothing, Optional SaveAsAOCELetter As Object = Nothing,
                      Optional Encoding As Object = Nothing, Optional InsertLineBreaks As Object = Nothing,
                      Optional AllowSubstitutions As Object = Nothing, Optional LineEnding As Object = Nothing,
                      Optional AddBiDiMarks As Object = Nothing)
        Dim path = CStr(FileName)
        Select Case IO.Path.GetExtension(path).ToLowerInvariant
            Case ".docx", ".docm", ".dotx", ".dotm"
            Case Else : path &= ".docx"
        End Select
        _package.Save()
        File.WriteAllBytes(path, _stream.ToArray())
    End Sub

    ''' <summary>
    ''' Closes the document without saving it.
    ''' </summary>
    Public Sub Close(Optional SaveChanges As Object = Nothing, Optional OriginalFormat As Object = Nothing, Optional RouteDocument As Object = Nothing)
        _package.Dispose()
        If _app IsNot Nothing Then _app.Documents.Remove(Me)
    End Sub

    ''' <summary>
    ''' The section properties of the section that holds element of the main text: those of the
    ''' first paragraph ending a section at or after it, else those at the end of the body.
    ''' </summary>
    Friend Function SectionOf(element As OpenXmlElement) As W.SectionProperties
        Dim top = element
        While top IsNot Nothing AndAlso top.Parent IsNot Body
            top = top.Parent
        End While
        If top IsNot Nothing Then
            For Each b In top.ElementsAfter().Prepend(top)
                Dim p = TryCast(b, W.Paragraph)
                If p IsNot Nothing AndAlso p.ParagraphProperties IsNot Nothing AndAlso p.ParagraphProperties.SectionProperties IsNot Nothing Then Return p.ParagraphProperties.SectionProperties
            Next
        End If
        Return Sections.Last.Properties
    End Function

End Class

''' <summary>
''' The sections of a document, in order.
''' </summary>
Public Class Sections
    Implements IEnumerable

    Private ReadOnly _doc As Document

    Friend Sub New(doc As Document)
        _doc = doc
    End Sub

    Friend ReadOnly Property Last As Section
        Get
            Return List().Last()
        End Get
    End Property

    Private Function List() As List(Of Section)
        ' A body without section properties at its end gets them, as every document has a last
        ' section.
        If _doc.Body.GetFirstChild(Of W.SectionProperties)() Is Nothing Then _doc.Body.AppendChild(New W.SectionProperties())
        Return _doc.Body.Descendants(Of W.SectionProperties)().Select(Function(p) New Section(_doc, p)).ToList()
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return List().GetEnumerator()
    End Function

End Class

''' <summary>
''' A section of a document, with its headers and footers.
''' </summary>
Public Class Section

    Private ReadOnly _doc As Document

    Friend Sub New(doc As Document, properties As W.SectionProperties)
        _doc = doc
        Me.Properties = properties
    End Sub

    Friend ReadOnly Property Properties As W.SectionProperties

    Public ReadOnly Property Headers As HeadersFooters
        Get
            Return New HeadersFooters(_doc, Properties, False)
        End Get
    End Property

    Public ReadOnly Property Footers As HeadersFooters
        Get
            Return New HeadersFooters(_doc, Properties, True)
        End Get
    End Property

End Class

''' <summary>
''' The headers (or the footers) of a section, by kind.
''' </summary>
Public Class HeadersFooters

    Private ReadOnly _doc As Document
    Private ReadOnly _section As W.SectionProperties
    Private ReadOnly _footers As Boolean

    Friend Sub New(doc As Document, section As W.SectionProperties, footers As Boolean)
        _doc = doc
        _section = section
        _footers = footers
    End Sub

    Default Public ReadOnly Property Item(Index As WdHeaderFooterIndex) As HeaderFooter
        Get
            Return New HeaderFooter(_doc, _section, _footers)
        End Get
    End Property

End Class

''' <summary>
''' The primary header or footer of a section.
''' </summary>
Public Class HeaderFooter

    Private ReadOnly _doc As Document
    Private ReadOnly _section As W.SectionProperties
    Private ReadOnly _footer As Boolean

    Friend Sub New(doc As Document, section As W.SectionProperties, footer As Boolean)
        _doc = doc
        _section = section
        _footer = footer
    End Sub

    ''' <summary>
    ''' All of the header's (footer's) text.
    ''' </summary>
    Public ReadOnly Property Range As Range
        Get
            Return New Range(_doc, Root)
        End Get
    End Property

    ''' <summary>
    ''' The header (footer) element the section refers to as its default one; made, with one
    ''' empty paragraph, when the section has none.
    ''' </summary>
    Friend ReadOnly Property Root As OpenXmlCompositeElement
        Get
            Dim ref As W.HeaderFooterReferenceType
            If _footer Then
                ref = _section.Elements(Of W.FooterReference)().FirstOrDefault(Function(r) r.Type Is Nothing OrElse r.Type.Value = W.HeaderFooterValues.Default)
            Else
                ref = _section.Elements(Of W.HeaderReference)().FirstOrDefault(Function(r) r.Type Is Nothing OrElse r.Type.Value = W.HeaderFooterValues.Default)
            End If
            If ref IsNot Nothing Then
                Dim part = _doc.MainPart.GetPartById(ref.Id.Value)
                Return If(_footer, CType(DirectCast(part, FooterPart).Footer, OpenXmlCompositeElement), DirectCast(part, HeaderPart).Header)
            End If
            If _footer Then
                Dim part = _doc.MainPart.AddNewPart(Of FooterPart)()
                part.Footer = New W.Footer(New W.Paragraph())
                _section.PrependChild(New W.FooterReference With {.Type = W.HeaderFooterValues.Default, .Id = _doc.MainPart.GetIdOfPart(part)})
                Return part.Footer
            Else
                Dim part = _doc.MainPart.AddNewPart(Of HeaderPart)()
                part.Header = New W.Header(New W.Paragraph())
                _section.PrependChild(New W.HeaderReference With {.Type = W.HeaderFooterValues.Default, .Id = _doc.MainPart.GetIdOfPart(part)})
                Return part.Header
            End If
        End Get
    End Property

End Class

''' <summary>
''' The inline shapes of a document: here only horizontal lines.
''' </summary>
Public Class InlineShapes

    Friend Sub New()
    End Sub

    ''' <summary>
    ''' Adds a horizontal line under the text of Range: an empty paragraph with a bottom border,
    ''' after the range's last paragraph.
    ''' </summary>
    Public Sub AddHorizontalLineStandard(Range As Range)
        Dim line As New W.Paragraph(New W.ParagraphProperties(New W.ParagraphBorders(
            New W.BottomBorder With {.Val = W.BorderValues.Single, .Size = 6UI, .Space = 1UI, .Color = "auto"})))
        Range.LastParagraph.InsertAfterSelf(line)
    End Sub

End Class

''' <summary>
''' The tables of a document.
''' </summary>
Public Class Tables

    Private ReadOnly _doc As Document

    Friend Sub New(doc As Document)
        _doc = doc
    End Sub

    ''' <summary>
    ''' A new table of NumRows by NumColumns empty cells with single borders, before the paragraph
    ''' where Range starts; that paragraph goes when it is empty and another one follows it (for
    ''' WordTable.AddTableAtEnd).
    ''' </summary>
    Public Function Add(Range As Range, NumRows As Integer, NumColumns As Integer) As Table
        Dim width = 9026 \ NumColumns
        Dim borders As New W.TableBorders(
            New W.TopBorder With {.Val = W.BorderValues.Single, .Size = 4UI},
            New W.LeftBorder With {.Val = W.BorderValues.Single, .Size = 4UI},
            New W.BottomBorder With {.Val = W.BorderValues.Single, .Size = 4UI},
            New W.RightBorder With {.Val = W.BorderValues.Single, .Size = 4UI},
            New W.InsideHorizontalBorder With {.Val = W.BorderValues.Single, .Size = 4UI},
            New W.InsideVerticalBorder With {.Val = W.BorderValues.Single, .Size = 4UI})
        Dim t As New W.Table(New W.TableProperties(New W.TableWidth With {.Width = "0", .Type = W.TableWidthUnitValues.Auto}, borders))
        t.AppendChild(New W.TableGrid(Enumerable.Range(1, NumColumns).Select(Function(i) New W.GridColumn With {.Width = width.ToString()})))
        For r = 1 To NumRows
            t.AppendChild(New W.TableRow(Enumerable.Range(1, NumColumns).Select(Function(i) New W.TableCell(
                New W.TableCellProperties(New W.TableCellWidth With {.Width = width.ToString(), .Type = W.TableWidthUnitValues.Dxa}),
                New W.Paragraph()))))
        Next
        Dim at = Range.FirstParagraph
        at.InsertBeforeSelf(t)
        If at.Elements(Of W.Run)().Count = 0 AndAlso at.NextSibling(Of W.Paragraph)() IsNot Nothing Then at.Remove()
        Return New Table(_doc, t)
    End Function

End Class

''' <summary>
''' A table of a document.
''' </summary>
Public Class Table

    Private ReadOnly _doc As Document
    Private ReadOnly _table As W.Table

    Friend Sub New(doc As Document, table As W.Table)
        _doc = doc
        _table = table
    End Sub

    ''' <summary>
    ''' All of the table's text.
    ''' </summary>
    Public ReadOnly Property Range As Range
        Get
            Return New Range(_doc, _table)
        End Get
    End Property

    ''' <summary>
    ''' The cell in row Row and column Column, counted from 1.
    ''' </summary>
    Public Function Cell(Row As Integer, Column As Integer) As Cell
        Return New Cell(_doc, _table.Elements(Of W.TableRow)().ElementAt(Row - 1).Elements(Of W.TableCell)().ElementAt(Column - 1))
    End Function

End Class

''' <summary>
''' A cell of a table.
''' </summary>
Public Class Cell

    Private ReadOnly _doc As Document
    Private ReadOnly _cell As W.TableCell

    Friend Sub New(doc As Document, cell As W.TableCell)
        _doc = doc
        _cell = cell
    End Sub

    Public ReadOnly Property Range As Range
        Get
            Return New Range(_doc, _cell)
        End Get
    End Property

End Class
