' Stands in for the XPTable grid library (not served by any registry): the column model and the
' column kinds the program creates (text, number, date, image, check box), written from its callers.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports XPTable.Editors
Imports XPTable.Renderers
Imports XPTable.Sorting

Namespace Models

    ''' <summary>The columns of a Table and the height of its header.</summary>
    Public Class ColumnModel
        Inherits Component

        Public Sub New()
            Columns = New ColumnCollection(Me)
        End Sub

        Public ReadOnly Property Columns As ColumnCollection

        Private _headerHeight As Integer = 20
        Public Property HeaderHeight As Integer
            Get
                Return _headerHeight
            End Get
            Set(value As Integer)
                _headerHeight = value
                OnChanged()
            End Set
        End Property

        Friend Property Table As Table

        Friend Sub OnChanged()
            If Table IsNot Nothing Then Table.OnModelChanged()
        End Sub
    End Class

    ''' <summary>The columns of a ColumnModel, in display order.</summary>
    Public Class ColumnCollection
        Inherits Collection(Of Column)

        Private ReadOnly _model As ColumnModel

        Friend Sub New(model As ColumnModel)
            _model = model
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Column)
            item.Model = _model
            MyBase.InsertItem(index, item)
            _model.OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Items(index).Model = Nothing
            MyBase.RemoveItem(index)
            _model.OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each c As Column In Items
                c.Model = Nothing
            Next
            MyBase.ClearItems()
            _model.OnChanged()
        End Sub
    End Class

    ''' <summary>Binds data source columns to table columns; the program only creates it.</summary>
    Public Class DataSourceColumnBinder
    End Class

    ''' <summary>
    ''' A column: caption, header image, width, visibility, whether a header click sorts it and the
    ''' comparer type to sort with (Comparer, else DefaultComparerType). Its cells are drawn by the
    ''' renderer CreateDefaultRenderer gives.
    ''' </summary>
    Public MustInherit Class Column

        Private _width As Integer = 75
        Private _visible As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Public Sub New(text As String, width As Integer)
            Me.New(text, Nothing, width, True)
        End Sub

        Public Sub New(text As String, width As Integer, visible As Boolean)
            Me.New(text, Nothing, width, visible)
        End Sub

        Public Sub New(text As String, image As Image)
            Me.New(text, image, 75, True)
        End Sub

        Public Sub New(text As String, image As Image, width As Integer)
            Me.New(text, image, width, True)
        End Sub

        Public Sub New(text As String, image As Image, width As Integer, visible As Boolean)
            Me.Text = text
            Me.Image = image
            _width = width
            _visible = visible
        End Sub

        Friend Property Model As ColumnModel

        Public Property Text As String = String.Empty

        Public Property Image As Image

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = Math.Max(value, 0)
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        Public Property Sortable As Boolean = True

        ''' <summary>A ComparerBase subclass to sort this column with; Nothing uses DefaultComparerType.</summary>
        Public Property Comparer As Type

        Private Sub Changed()
            If Model IsNot Nothing Then Model.OnChanged()
        End Sub

        Public Overridable Function CreateDefaultEditor() As ICellEditor
            Return Nothing
        End Function

        Public Overridable Function CreateDefaultRenderer() As ICellRenderer
            Return New TextCellRenderer()
        End Function

        Public Overridable ReadOnly Property DefaultComparerType As Type
            Get
                Return GetType(CellComparer)
            End Get
        End Property

        ''' <summary>The name under which a table keeps one shared renderer for columns of this kind.</summary>
        Public Overridable Function GetDefaultRendererName() As String
            Return "TEXT"
        End Function

        Public Overridable Function GetDefaultEditorName() As String
            Return Nothing
        End Function
    End Class

    ''' <summary>A column of text cells.</summary>
    Public Class TextColumn
        Inherits Column
        Public Sub New(Optional text As String = "", Optional width As Integer = 75, Optional visible As Boolean = True)
            MyBase.New(text, width, visible)
        End Sub
    End Class

    ''' <summary>A column of numbers (cell Data), drawn right-aligned.</summary>
    Public Class NumberColumn
        Inherits Column
        Public Sub New(Optional text As String = "", Optional width As Integer = 75, Optional visible As Boolean = True)
            MyBase.New(text, width, visible)
        End Sub
        Public Overrides Function CreateDefaultRenderer() As ICellRenderer
            Return New TextCellRenderer(HorizontalAlignment.Right)
        End Function
        Public Overrides Function GetDefaultRendererName() As String
            Return "NUMBER"
        End Function
    End Class

    ''' <summary>A column of dates (cell Data), shown as short dates.</summary>
    Public Class DateTimeColumn
        Inherits Column
        Public Sub New(Optional text As String = "", Optional width As Integer = 75, Optional visible As Boolean = True)
            MyBase.New(text, width, visible)
        End Sub
    End Class

    ''' <summary>A column of cell images (with their text, if any).</summary>
    Public Class ImageColumn
        Inherits Column
        Public Sub New(Optional text As String = "", Optional width As Integer = 20, Optional visible As Boolean = True)
            MyBase.New(text, width, visible)
        End Sub
    End Class

    ''' <summary>A column of check boxes (Cell.Checked); a click on the box toggles it.</summary>
    Public Class CheckBoxColumn
        Inherits Column
        Public Sub New(Optional text As String = "", Optional width As Integer = 20, Optional visible As Boolean = True)
            MyBase.New(text, width, visible)
        End Sub
        Public Overrides Function CreateDefaultRenderer() As ICellRenderer
            Return New CheckBoxCellRenderer()
        End Function
        Public Overrides ReadOnly Property DefaultComparerType As Type
            Get
                Return GetType(CheckBoxComparer)
            End Get
        End Property
        Public Overrides Function GetDefaultRendererName() As String
            Return "CHECKBOX"
        End Function
    End Class

End Namespace
