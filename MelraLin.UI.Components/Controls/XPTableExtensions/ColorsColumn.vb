Imports System
Imports XPTable.Models
Imports XPTable.Editors
Imports XPTable.Renderers

Namespace Controls.XPTableExtensions
''' <summary>
''' Column whose cells are drawn by ColorsRenderer. Every constructor leaves it unsortable and
''' without a default editor.
''' </summary>
Public Class ColorsColumn
    Inherits Column

    '''<summary>
    ''' Initializes a new instance of the ColorsColumn class.
    ''' </summary>
    Public Sub New()
        ' Every constructor calls Initialize after the base constructor, so sorting is off
        ' whichever overload is used.
        Initialize()
    End Sub


    '''<summary>
    ''' Initializes a new instance of the ColorsColumn class.
    ''' </summary>
    ''' <param name="text">The caption of the column.</param>
    Public Sub New(text As String)
        MyBase.New(text)
        Initialize()
    End Sub


    '''<summary>
    ''' Initializes a new instance of the ColorsColumn class.
    ''' </summary>
    ''' <param name="text">The caption of the column.</param>
    ''' <param name="width">The width of the column.</param>
    Public Sub New(text As String, width As Integer)
        MyBase.New(text, width)
        Initialize()
    End Sub


    '''<summary>
    ''' Initializes a new instance of the ColorsColumn class.
    ''' </summary>
    ''' <param name="text">The caption of the column.</param>
    ''' <param name="width">The width of the column.</param>
    ''' <param name="visible">Indicates that the column is visible.</param>
    Public Sub New(text As String, width As Integer, visible As Boolean)
        MyBase.New(text, width, visible)
        Initialize()
    End Sub


    '''<summary>
    ''' Initializes a new instance of the ColorsColumn class.
    ''' </summary>
    ''' <param name="text">The caption of the column.</param>
    ''' <param name="image">The column header's image.</param>
    Public Sub New(text As String, image As System.Drawing.Image)
        MyBase.New(text, image)
        Initialize()
    End Sub


    '''<summary>
    ''' Initializes a new instance of the ColorsColumn class.
    ''' </summary>
    ''' <param name="text">The caption of the column.</param>
    ''' <param name="image">The column header's image.</param>
    ''' <param name="width">The width of the column.</param>
    Public Sub New(text As String, image As System.Drawing.Image, width As Integer)
        MyBase.New(text, image, width)
        Initialize()
    End Sub


    '''<summary>
    ''' Initializes a new instance of the ColorsColumn class.
    ''' </summary>
    ''' <param name="text">The caption of the column.</param>
    ''' <param name="image">The column header's image.</param>
    ''' <param name="width">The width of the column.</param>
    ''' <param name="visible">Indicates that the column is visible.</param>
    Public Sub New(text As String, image As System.Drawing.Image, width As Integer, visible As Boolean)
        MyBase.New(text, image, width, visible)
        Initialize()
    End Sub


    '''<summary>
    ''' Initializes the column.
    ''' </summary>
    Private Sub Initialize()
        Sortable = (False)
    End Sub


    '''<summary>
    ''' Creates a default editor for editing cells in this column.
    ''' </summary>
    ''' <returns>An editor.</returns>
    Public Overrides Function CreateDefaultEditor() As ICellEditor
        ' Returning Nothing leaves the column's cells without a default editor.
        Return Nothing
    End Function


    '''<summary>
    ''' Creates a default renderer for rendering cells in this column.
    ''' </summary>
    ''' <returns>A renderer.</returns>
    Public Overrides Function CreateDefaultRenderer() As ICellRenderer
        Return New ColorsRenderer()
    End Function


    '''<summary>
    ''' Gets the default comparer type for sorting the cells in this column
    ''' </summary>
    ''' <value>A type that should be a 
    ''' comparer used for comparing two cells. Set to null if the column should not 
    ''' be automatically sorted.</value>
    Public Overrides ReadOnly Property DefaultComparerType() As Type
        Get
            ' No comparer type is given, which matches Sortable being set to False in Initialize.
            Return Nothing
        End Get
    End Property


    '''<summary>
    ''' Gets the name of the default renderer used to render cells in this column.
    ''' </summary>
    ''' <returns>The name of the renderer.</returns>
    Public Overrides Function GetDefaultRendererName() As String
        ' Renderer name for this column; it belongs with the ColorsRenderer created in
        ' CreateDefaultRenderer.
        Return "COLORS"
    End Function


    '''<summary>
    ''' Gets a string that identifies the default editor for editing cells in this column. 
    ''' </summary>
    ''' <returns>A string identifying the editor.</returns>
    Public Overrides Function GetDefaultEditorName() As String
        ' Nothing, in line with CreateDefaultEditor returning no editor.
        Return Nothing
    End Function

End Class
End Namespace
