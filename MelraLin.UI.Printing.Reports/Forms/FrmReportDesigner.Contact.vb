' Contact report designer form that binds the base designer to a ContactReportDocument. Columns
' offers one new ContactColumn per ReportFields value in the dropdown. SelectedColumns is the
' document's live column list, changed in place as the base form adds, removes or moves columns.
' The constructor creates Columns before LoadColumns refills it and gives the document to the base
' as PrintDocument. A loaded layout replaces the document's list, rebuilds the choices, and then
' hands the columns, title and orientation to the base form.
Imports MelraLin.UI.Printing.Reports.Entities
Imports MelraLin.UI.Printing.Reports.Documents
Imports MelraLin.Domain.Entities


Namespace Forms
Public Class FrmContactReportDesigner
    Inherits FrmReportDesigner

    Private ContactDocument As New ContactReportDocument

#Region " Properties "

    Private _Columns As IList(Of ContactColumn)
    'List of columns for combobox dropdown
    Public Property Columns() As IList(Of ContactColumn)
        Get
            Return _Columns
        End Get
        Set(ByVal Value As IList(Of ContactColumn))
            _Columns = Value
        End Set
    End Property

    'Gets selected column list stored in Contact Document
    Public Property SelectedColumns() As IList(Of ContactColumn)
        Get
            Return ContactDocument.Columns
        End Get
        Set(ByVal Value As IList(Of ContactColumn))
            ' Replacing the list also calls LoadColumns, which swaps in fresh dropdown choices.
            ContactDocument.Columns = Value
            LoadColumns()
        End Set
    End Property

#End Region

#Region " Data Properties "

    Public Property Entities() As IEnumerable(Of Contact)
        Get
            Return ContactDocument.Entities
        End Get
        Set(ByVal Value As IEnumerable(Of Contact))
            ContactDocument.Entities = Value
        End Set
    End Property

#End Region

#Region " Constructors "

    Public Sub New()
        'Init Columns
        Columns = New List(Of ContactColumn)
        InitializeComponent()

        AddHandler Me.ClearColumns, AddressOf CleraColumList
        Me.Text = My.Resources.LanguageRecourse.ReportDesignerFormTitle
        'Init Selected Columns
        ContactDocument.Columns = New List(Of ContactColumn)
        Me.PrintDocument = ContactDocument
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
        ' Members come back in ascending numeric order, FullName through Title, then
        ' FullNameInitials, Birthday and onward to Company_AdditionalInfo.
        For Each field As ContactColumn.ReportFields In [Enum].GetValues(GetType(ContactColumn.ReportFields))
            Columns.Add(New ContactColumn(field))
        Next
    End Sub

    Protected Overrides Sub ColumnAdded(ByVal cln As MelraLin.UI.Printing.Reports.Entities.Column)
        ' Throws InvalidCastException if the base passes a Column that is not a ContactColumn.
        SelectedColumns.Add(CType(cln, ContactColumn))
    End Sub

    Protected Overrides Sub ColumnRemoved(ByVal cln As MelraLin.UI.Printing.Reports.Entities.Column)
        SelectedColumns.Remove(CType(cln, ContactColumn))
    End Sub

    Protected Overrides Sub ColumnMoved(ByVal cln As MelraLin.UI.Printing.Reports.Entities.Column, ByVal delta As Integer)
        Dim currColumn As MelraLin.UI.Printing.Reports.Entities.Column = cln
        ' Example: moving C in [A, B, C] by delta -2 finds index 2, removal leaves [A, B], and
        ' insertion at 0 gives [C, A, B].
        Dim index As Integer = SelectedColumns.IndexOf(CType(cln, ContactColumn))
        SelectedColumns.Remove(CType(cln, ContactColumn))
        SelectedColumns.Insert(index + delta, CType(currColumn, ContactColumn))
    End Sub

    Protected Overrides Sub LoadReport()
        Dim report As MelraLin.UI.Printing.Reports.Entities.ImportedColumns(Of ContactColumn) = IO.FileOperations.LoadReport(Of ContactColumn)()
        ' Nothing from the loader means no change to the form.
        If report IsNot Nothing Then
            ' The document must hold the loaded columns before LoadColumnList shows them.
            SelectedColumns = report.Columns
            LoadColumnList(SelectedColumns)
            LoadReportInternal(report.Title, report.Landscape)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Runs on the base ClearColumns event and clears the document's list without replacing it.
    ''' </summary>
    Private Sub CleraColumList()
        SelectedColumns.Clear()
    End Sub

End Class
End Namespace
