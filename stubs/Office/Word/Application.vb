' Stands in for Microsoft Word's Application, Documents, Window, Pane and View objects
' (Microsoft.Office.Interop.Word, ProgID "Word.Application"), which need Word and COM, not to be
' had here. Only what MelraLin.UI.Export.Word calls. Documents are held in memory as Open XML
' packages (DocumentFormat.OpenXml) and written as .docx files by Document.SaveAs.
Imports System.Runtime.InteropServices

<ProgId("Word.Application")>
Public Class Application

    Private ReadOnly _documents As Documents

    Public Sub New()
        _documents = New Documents(Me)
    End Sub

    Public ReadOnly Property Documents As Documents
        Get
            Return _documents
        End Get
    End Property

    ''' <summary>
    ''' The application itself, as every object of the model reaches it.
    ''' </summary>
    Public ReadOnly Property Application As Application
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' Kept only: no window is shown here.
    ''' </summary>
    Public Property Visible As Boolean

    ''' <summary>
    ''' The document last added, opened or activated; Nothing when none is open.
    ''' </summary>
    Friend Property ActiveDocument As Document

    ''' <summary>
    ''' The window of the active document.
    ''' </summary>
    Public ReadOnly Property ActiveWindow As Window
        Get
            Return ActiveDocument.Window
        End Get
    End Property

    ''' <summary>
    ''' The selection in the active window.
    ''' </summary>
    Public ReadOnly Property Selection As Selection
        Get
            Return ActiveWindow.Selection
        End Get
    End Property

    ''' <summary>
    ''' Closes every open document without saving it.
    ''' </summary>
    Public Sub Quit(Optional SaveChanges As Object = Nothing, Optional OriginalFormat As Object = Nothing, Optional RouteDocument As Object = Nothing)
        For Each d In _documents.List.ToArray()
            d.Close()
        Next
    End Sub

End Class

''' <summary>
''' The open documents of an Application.
''' </summary>
Public Class Documents

    Private ReadOnly _app As Application
    Friend ReadOnly List As New List(Of Document)

    Friend Sub New(app As Application)
        _app = app
    End Sub

    ''' <summary>
    ''' A new document: blank, or a copy of the content of the template file named by Template
    ''' (the template itself stays unchanged). It becomes the active document.
    ''' </summary>
    Public Function Add(Optional Template As Object = Nothing, Optional NewTemplate As Object = Nothing,
                        Optional DocumentType As Object = Nothing, Optional Visible As Object = Nothing) As Document
        If TypeOf Template Is String Then Return Track(New Document(_app, CStr(Template), True))
        Return Track(New Document(_app))
    End Function

    ''' <summary>
    ''' Opens the document file FileName; the other arguments keep their default.
    ''' </summary>
    Public Function Open(FileName As Object, Optional ConfirmConversions As Object = Nothing, Optional [ReadOnly] As Object = Nothing,
                         Optional AddToRecentFiles As Object = Nothing, Optional PasswordDocument As Object = Nothing,
                         Optional PasswordTemplate As Object = Nothing, Optional Revert As Object = Nothing,
                         Optional WritePasswordDocument As Object = Nothing, Optional WritePasswordTemplate As Object = Nothing,
                         Optional Format As Object = Nothing, Optional Encoding As Object = Nothing, Optional Visible As Object = Nothing,
                         Optional OpenAndRepair As Object = Nothing, Optional DocumentDirection As Object = Nothing,
                         Optional NoEncodingDialog As Object = Nothing, Optional XMLTransform As Object = Nothing) As Document
        Return Track(New Document(_app, CStr(FileName), False))
    End Function

    Private Function Track(doc As Document) As Document
        List.Add(doc)
        _app.ActiveDocument = doc
        Return doc
    End Function

    Friend Sub Remove(doc As Document)
        List.Remove(doc)
        If _app.ActiveDocument Is doc Then _app.ActiveDocument = List.LastOrDefault()
    End Sub

End Class

''' <summary>
''' The window of a document: its selection and the part of it being edited.
''' </summary>
Public Class Window

    Friend Sub New(doc As Document)
        Selection = New Selection(doc)
        ActivePane = New Pane(Me)
    End Sub

    Public ReadOnly Property Selection As Selection

    Public ReadOnly Property ActivePane As Pane

End Class

''' <summary>
''' The pane of a window.
''' </summary>
Public Class Pane

    Friend Sub New(window As Window)
        View = New View(window)
    End Sub

    Public ReadOnly Property View As View

End Class

''' <summary>
''' The view of a pane: which part of the document the selection edits.
''' </summary>
Public Class View

    Private ReadOnly _window As Window
    Private _seek As WdSeekView

    Friend Sub New(window As Window)
        _window = window
    End Sub

    ''' <summary>
    ''' Setting wdSeekCurrentPageFooter puts the selection at the start of the primary footer of
    ''' the section the selection is in; wdSeekMainDocument at the start of the document.
    ''' </summary>
    Public Property SeekView As WdSeekView
        Get
            Return _seek
        End Get
        Set(value As WdSeekView)
            _seek = value
            _window.Selection.Seek(value)
        End Set
    End Property

End Class
