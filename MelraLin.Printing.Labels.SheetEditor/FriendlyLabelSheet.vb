Imports System.ComponentModel
Imports System.Drawing.Printing
Imports MelraLin.Printing.Labels.Sheets
Imports MelraLin.Printing.Labels.SheetEditor.Attributes

''' <summary>
''' A label sheet as the property grid edits it, with localized names, categories and
''' descriptions. Changing the name or the category raises NameChanged or CategoryChanged; changing
''' the layout raises LabelApperanceChanged. ToLabelSheet gives the sheet to print.
''' </summary>
Public Class FriendlyLabelSheet

    Public Event NameChanged As EventHandler
    Public Event CategoryChanged As EventHandler
    Public Event LabelApperanceChanged As EventHandler

    Private _name As String
    Private _category As String
    Private _label As Size
    Private _rows As Integer
    Private _columns As Integer
    Private _labelRowSpacing As Integer
    Private _labelColumnSpacing As Integer
    Private _pageMargins As New Margins

    <LocCategory("CategoryGeneral"), LocDisplayName("Name"), LocDescription("DescriptionName")>
    Public Property Name As String
        Get
            Return _name
        End Get
        Set(value As String)
            ' Visual Basic compares strings here treating Nothing as empty, so setting "" over a
            ' Nothing name raises no NameChanged, while "A" to "B" raises it once.
            If value <> _name Then
                _name = value
                RaiseEvent NameChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property

    <LocCategory("CategoryGeneral"), LocDisplayName("Category"), LocDescription("DescriptionCategory")>
    Public Property Category As String
        Get
            Return _category
        End Get
        Set(value As String)
            ' Same rule as Name: only a value that differs, with Nothing counted as "", raises
            ' CategoryChanged.
            If value <> _category Then
                _category = value
                RaiseEvent CategoryChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property

    <LocCategory("CategoryLayout"), LocDisplayName("Label"), LocDescription("DescriptionLabel")>
    Public Property Label As Size
        Get
            Return _label
        End Get
        Set(value As Size)
            ' Unlike Name and Category, each layout setter raises LabelApperanceChanged on every
            ' assignment, even when the new value equals the old one, so listeners may redraw more
            ' often than the layout actually changes.
            _label = value
            RaiseEvent LabelApperanceChanged(Me, EventArgs.Empty)
        End Set
    End Property

    <LocCategory("CategoryLayout"), LocDisplayName("Rows"), LocDescription("DescriptionRows")>
    Public Property Rows As Integer
        Get
            Return _rows
        End Get
        Set(value As Integer)
            ' Rows, Columns and both spacings accept any Integer, zero or negative included, since
            ' none of these setters checks a range.
            _rows = value
            RaiseEvent LabelApperanceChanged(Me, EventArgs.Empty)
        End Set
    End Property

    <LocCategory("CategoryLayout"), LocDisplayName("Columns"), LocDescription("DescriptionColumns")>
    Public Property Columns As Integer
        Get
            Return _columns
        End Get
        Set(value As Integer)
            _columns = value
            RaiseEvent LabelApperanceChanged(Me, EventArgs.Empty)
        End Set
    End Property

    <LocCategory("CategoryLayout"), LocDisplayName("LabelRowSpacing"), LocDescription("DescriptionLabelRowSpacing")>
    Public Property LabelRowSpacing As Integer
        Get
            Return _labelRowSpacing
        End Get
        Set(value As Integer)
            _labelRowSpacing = value
            RaiseEvent LabelApperanceChanged(Me, EventArgs.Empty)
        End Set
    End Property

    <LocCategory("CategoryLayout"), LocDisplayName("LabelColumnSpacing"), LocDescription("DescriptionLabelColumnSpacing")>
    Public Property LabelColumnSpacing As Integer
        Get
            Return _labelColumnSpacing
        End Get
        Set(value As Integer)
            _labelColumnSpacing = value
            RaiseEvent LabelApperanceChanged(Me, EventArgs.Empty)
        End Set
    End Property

    <LocCategory("CategoryLayout"), LocDisplayName("PageMargins"), LocDescription("DescriptionPageMargins")>
    Public Property PageMargins As Margins
        Get
            Return _pageMargins
        End Get
        Set(value As Margins)
            ' The given Margins object is stored as is, so the caller and this sheet hold the same
            ' instance until ToLabelSheet makes its copy.
            _pageMargins = value
            RaiseEvent LabelApperanceChanged(Me, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Builds a new LabelSheet from the current values each time, so the result is a snapshot that
    ''' later edits here do not reach.
    ''' </summary>
    Public Function ToLabelSheet() As LabelSheet
        Dim sheet As New LabelSheet
        sheet.Name = Name
        sheet.Category = Category
        ' Size is a structure, so the sheet gets its own copy of the label size.
        sheet.Label = Label
        sheet.Rows = Rows
        sheet.Columns = Columns
        sheet.LabelRowSpacing = LabelRowSpacing
        sheet.LabelColumnSpacing = LabelColumnSpacing
        ' Margins is a class, so it is cloned; otherwise the printed sheet and this editor would
        ' share one object, and a later change to the margins here would also change the returned
        ' sheet. The default New Margins from the field keeps this call working when PageMargins
        ' was never set.
        sheet.Margins = CType(PageMargins.Clone(), Margins)
        Return sheet
    End Function

End Class
