' Company report designer form that ties the base designer to a CompanyReportDocument. Columns
' holds one fresh CompanyColumn per ReportFields value as the dropdown choices. SelectedColumns is
' the document's own column list, which the add, remove and move overrides edit in place. The
' constructor creates Columns before LoadColumns clears and refills it, and hands the document to
' the base as PrintDocument. Loading a saved layout replaces the document's list, rebuilds the
' choices, then passes columns, title and orientation to the base form.
Imports MelraLin.UI.Printing.Reports.Entities
Imports MelraLin.UI.Printing.Reports.Documents
Imports MelraLin.Domain.Entities


Namespace Forms
Public Class FrmCompanyReportDesigner
    Inherits FrmReportDesigner

    Private ConmpanyDocument As New CompanyReportDocument

#Region " Properties "

    Private _Columns As IList(Of CompanyColumn)
    'List of columns for combobox dropdown
    Public Property Columns() As IList(Of CompanyColumn)
        Get
            Return _Columns
        End Get
        Set(ByVal Value As IList(Of CompanyColumn))
            _Columns = Value
        End Set
    End Property

    'Gets selected column list stored in Company Document
    Public Property SelectedColumns() As IList(Of CompanyColumn)
        Get
            Return ConmpanyDocument.Columns
        End Get
        Set(ByVal Value As IList(Of CompanyColumn))
            ' Replacing the list also rebuilds Columns, so the dropdown choices become new
            ' instances.
            ConmpanyDocument.Columns = Value
            LoadColumns()
        End Set
    End Property

#End Region

#Region " Data Properties "

    Public Property Entities() As IEnumerable(Of Company)
        Get
            Return ConmpanyDocument.Entities
        End Get
        Set(ByVal Value As IEnumerable(Of Company))
            ConmpanyDocument.Entities = Value
        End Set
    End Property

#End Region

#Region " Constructors "

    Public Sub New()
        'Init Columns
        Columns = New List(Of CompanyColumn)
        InitializeComponent()

        AddHandler Me.ClearColumns, AddressOf CleraColumList
        Me.Text = My.Resources.LanguageRecourse.ReportDesignerFormTitle
        'Init Selected Columns
        ConmpanyDocument.Columns = New List(Of CompanyColumn)
        Me.PrintDocument = ConmpanyDocument
        'Load columns
        LoadColumns()
        'init the first column on the dropdown menu
        InitializeColumnDropDown(Columns)
    End Sub

#End Region

#Region "  Override base class methods"

    Protected Overrides Function GetSelectedColumns() As System.Collections.Generic.IEnumerable(Of MelraLin.UI.Printing.Reports.Entities.Column)
        Return SelectedColumns
    End Function

    Protected Overrides Sub LoadColumns()
        Columns.Clear()
        ' GetValues yields members in ascending numeric order, so the choices run CompanyName,
        ' Description, Brache, then Phone onward; each gets its header text's width.
        For Each field As CompanyColumn.ReportFields In [Enum].GetValues(GetType(CompanyColumn.ReportFields))
            Columns.Add(New CompanyColumn(field))
        Next
    End Sub

    Protected Overrides Sub ColumnAdded(ByVal cln As MelraLin.UI.Printing.Reports.Entities.Column)
        ' The cast throws InvalidCastException if the base passes any other Column type.
        SelectedColumns.Add(CType(cln, CompanyColumn))
    End Sub

    Protected Overrides Sub ColumnRemoved(ByVal cln As MelraLin.UI.Printing.Reports.Entities.Column)
        SelectedColumns.Remove(CType(cln, CompanyColumn))
    End Sub

    Protected Overrides Sub ColumnMoved(ByVal cln As MelraLin.UI.Printing.Reports.Entities.Column, ByVal delta As Integer)
        Dim currColumn As MelraLin.UI.Printing.Reports.Entities.Column = cln
        ' Example: with [A, B, C], moving B by delta 1 finds index 1, removal leaves [A, C], and
        ' insertion at 2 gives [A, C, B]; delta -1 gives [B, A, C].
        Dim index As Integer = SelectedColumns.IndexOf(CType(cln, CompanyColumn))
        SelectedColumns.Remove(CType(cln, CompanyColumn))
        SelectedColumns.Insert(index + delta, CType(currColumn, CompanyColumn))
    End Sub

    Protected Overrides Sub LoadReport()
        Dim report As MelraLin.UI.Printing.Reports.Entities.ImportedColumns(Of CompanyColumn) = IO.FileOperations.LoadReport(Of CompanyColumn)()
        ' A Nothing result leaves the current selection untouched.
        If report IsNot Nothing Then
            ' Set first so the document holds the loaded columns before the base form lists them.
            SelectedColumns = report.Columns
            LoadColumnList(SelectedColumns)
            LoadReportInternal(report.Title, report.Landscape)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Handler for the base ClearColumns event; empties the document's list in place, so the same
    ''' list object stays attached to the document.
    ''' </summary>
    Private Sub CleraColumList()
        SelectedColumns.Clear()
    End Sub

End Class
End Namespace
