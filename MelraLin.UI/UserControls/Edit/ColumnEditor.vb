' A user control for choosing an ordered list of columns. Users move columns from a catalogue of
' available columns, filtered by entity type, into a selected list. Setting EntityType rebuilds
' the catalogue, but it reaches the available list only when Columns is assigned: that raises
' ColumnsChanged, which this control handles itself to bind both lists. The add and remove
' buttons, the double-clicks and the up and down buttons edit the Columns collection in place and
' then refresh the selected list. Validate rejects an empty selection.
Imports MelraLin.Domain
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Extensions
Imports MelraLin.Domain.Query

Namespace UserControls.Edit
Public Class ColumnEditor

#Region "Events"

    ''' <summary>
    ''' Raised by OnColumnsChanged and handled by this control's own LoadColumns.
    ''' </summary>
    Public Event ColumnsChanged(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region "Constructors"

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        LstAvailableColumns.AddColumn(Enums.EntityColumns.General_Image)
        LstAvailableColumns.AddColumn(Enums.EntityColumns.Column_Field, 200)
        LstAvailableColumns.LoadColumns()

        ' The selected list has a fixed 16-pixel image column and a third column showing whether
        ' each column is the sort column.
        LstSelectedColumns.AddColumn(Enums.EntityColumns.General_Image, 16)
        LstSelectedColumns.AddColumn(Enums.EntityColumns.Column_Field, 200)
        LstSelectedColumns.AddColumn(Enums.EntityColumns.Column_IsSortColumn, 100)
        LstSelectedColumns.LoadColumns()

    End Sub

#End Region

#Region "Enums"

    Public Enum SupportedEntities
        Contact = 0
        Company = 1
        Picture = 2
    End Enum

#End Region

#Region "Properties"

    Private _entityType As SupportedEntities = SupportedEntities.Contact
    Public Property EntityType() As SupportedEntities
        Get
            Return _entityType
        End Get
        Set(ByVal value As SupportedEntities)
            ' Rebuilds _availableColumns only; the available list keeps showing the old catalogue
            ' until LoadColumns runs again.
            _entityType = value
            LoadAvailableColumns()
        End Set
    End Property

    Private _sortColumn As String
    Public Property SortColumn() As String
        Get
            Return _sortColumn
        End Get
        Set(ByVal value As String)
            _sortColumn = value
        End Set
    End Property

    Private _sortOrder As System.ComponentModel.ListSortDirection
    Public Property SortOrder() As System.ComponentModel.ListSortDirection
        Get
            Return _sortOrder
        End Get
        Set(ByVal value As System.ComponentModel.ListSortDirection)
            _sortOrder = value
        End Set
    End Property

    ''' <summary>
    ''' The buttons edit this collection directly, so a caller holding it sees the edits without
    ''' assigning it again; only assignment raises ColumnsChanged.
    ''' </summary>
    Public Property Columns() As IEntityCollection(Of EntityColumn)
        Get
            Return _columns
        End Get
        Set(ByVal value As IEntityCollection(Of EntityColumn))
            _columns = value
            OnColumnsChanged()
        End Set
    End Property

    Private _columns As IEntityCollection(Of EntityColumn)


    Private _availableColumns As IEntityCollection(Of EntityColumn)

    <System.ComponentModel.Browsable(True)> _
    Public Property Image() As Drawing.Image
        Get
            Return PicImage.Image
        End Get
        Set(ByVal value As Drawing.Image)
            PicImage.Image = value
        End Set
    End Property

#End Region

#Region "Public Methods"

    Public Sub OnColumnsChanged()
        RaiseEvent ColumnsChanged(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Until Columns has been assigned, nothing is bound and both lists stay empty.
    ''' </summary>
    Public Sub LoadColumns() Handles Me.ColumnsChanged
        If Columns Is Nothing Then
            Exit Sub
        End If

        LstAvailableColumns.Entities = _availableColumns
        LstAvailableColumns.LoadEntities()
        LstSelectedColumns.Entities = Columns
        LstSelectedColumns.LoadEntities()

    End Sub

    ''' <summary>
    ''' Overloads hides the inherited Validate. It returns False, after an error message box, when
    ''' the selected list has no rows.
    ''' </summary>
    Public Overloads Function Validate() As Boolean
        If LstSelectedColumns.RowCount = 0 Then
            Dim msg As DialogResult = MessageBox.Show(My.Resources.CommonLanguage.SaveGroupViewNocColumns, My.Resources.CommonLanguage.MessageBoxError, _
                                                      MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            Return True
        End If
    End Function
#End Region

#Region "Private Methods"


    ''' <summary>
    ''' Picks the catalogue by numeric enum ranges. Contact takes values from 1000 to 1999 and
    ''' Company from 6000 to 6999, and both also take 10100 to 10199. For example, a value of 10150
    ''' is offered for Contact and Company, but Picture matches no range and gets an empty
    ''' catalogue.
    ''' </summary>
    Private Sub LoadAvailableColumns()
        _availableColumns = New EntityCollection(Of EntityColumn)()
        Dim columnList As New List(Of Enums.EntityColumns)()

        For Each col As Enums.EntityColumns In [Enum].GetValues(GetType(Enums.EntityColumns))
            ' Zero marks "not in range", which works because none of the accepted ranges contains
            ' 0.
            Dim colBegin As Enums.EntityColumns = 0
            Select Case _entityType
                Case SupportedEntities.Contact
                    If col >= 1000 And col < 2000 Then
                        colBegin = col
                    End If
                    Exit Select
                Case SupportedEntities.Company
                    If col >= 6000 And col < 7000 Then
                        colBegin = col
                    End If
                    Exit Select
                Case Else
            End Select

            If (_entityType = SupportedEntities.Contact) Or (_entityType = SupportedEntities.Company) Then
                If col >= 10100 And col < 10200 Then
                    colBegin = col
                End If
            End If

            If Not colBegin = 0 Then
                Dim c As New EntityColumn()
                c.Width = 175
                c.Field = col
                _availableColumns.Add(c)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Double-clicking an available row does the same as the Add button.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click, LstAvailableColumns.DoubleClick
        If Not LstAvailableColumns.SelectedItems.Length = 0 Then
            'add the column to the selected column collection and load the listview
            Dim column As EntityColumn
            For i As Integer = 0 To LstAvailableColumns.SelectedItems.Length - 1
                column = CType(LstAvailableColumns.SelectedItems(i).Tag, EntityColumn)

                ' Duplicates are detected by Field, so picking a column already selected is
                ' skipped rather than added twice.
                If Not Columns.ContainsField(column.Field) Then
                    Columns.Add(column)
                End If
            Next
            LstSelectedColumns.LoadEntities()
        End If
    End Sub

    Private Sub BtnAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddAll.Click
        'add the columns to the selected column collection and load the listview
        Columns.Clear()
        Columns.AddRange(_availableColumns)
        LstSelectedColumns.LoadEntities()
    End Sub

    Private Sub BtnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveAll.Click
        Columns.Clear()
        LstSelectedColumns.LoadEntities()
    End Sub

    ''' <summary>
    ''' Double-clicking a selected row removes it just like the Remove button.
    ''' </summary>
    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemove.Click, LstSelectedColumns.DoubleClick
        If Not LstSelectedColumns.SelectedItems.Length = 0 Then
            For i As Integer = 0 To LstSelectedColumns.SelectedItems.Length - 1
                Columns.Remove(CType(LstSelectedColumns.SelectedItems(i).Tag, EntityColumn))
            Next
            LstSelectedColumns.LoadEntities()
        End If

    End Sub

    ''' <summary>
    ''' Each step moves both the collection and the table row, so row positions keep matching
    ''' collection indexes. If a selected row is already at index 0, the loop stops and rows after
    ''' it stay put.
    ''' </summary>
    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        For Each row As XPTable.Models.Row In LstSelectedColumns.SelectedItems()
            Dim index As Integer = Columns.IndexOf(CType(row.Tag, EntityColumn))

            Dim newIndex As Integer = index - 1
            If newIndex < 0 Then Exit For
            Columns.Move(index, newIndex)
            LstSelectedColumns.MoveRow(index, newIndex)
            ' Reselects the moved row at its new position.
            LstSelectedColumns.TableModel.Selections.AddCell(row.Index, 0)
        Next
    End Sub

    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        ' Rows are walked in reverse, so a lower selected row moves down before the one above it
        ' can take its place.
        For Each row As XPTable.Models.Row In LstSelectedColumns.SelectedItems.Reverse()
            Dim index As Integer = Columns.IndexOf(CType(row.Tag, EntityColumn))

            Dim newIndex As Integer = index + 1
            ' For example, with 5 columns a row at index 4 gives newIndex 5, which ends the loop
            ' without moving anything.
            If newIndex >= Columns.Count Then Exit For
            Columns.Move(index, newIndex)
            LstSelectedColumns.MoveRow(index, newIndex)
            LstSelectedColumns.TableModel.Selections.AddCell(row.Index, 0)

        Next
    End Sub


#End Region

End Class
End Namespace
