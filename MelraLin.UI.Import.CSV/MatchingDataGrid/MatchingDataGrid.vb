' Lets a user match each column of a bound DataTable to one of a set of import fields, and turns
' the rows into Contact objects. Two grids work as one. DgvColumns holds a single row of drop-down
' selectors, one per table column, and DgvData shows the table. Column widths, row-header widths
' and horizontal scrolling are copied between them, and column i of one grid is taken to be column
' i of the other. Choosing a field validates that column's cells: one StartValidation is raised,
' then each cell is coloured and a CellValidateResults is raised for it. Fields must be set before
' DataSource, because assigning DataSource builds the selectors from Fields.
#Region "[imports]"

Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Import.CSV.MatchingDataGrid.Editors

#End Region

Namespace MatchingDataGrid
Public Class MatchingDataGrid

#Region "[constants]"

    ''' <summary>
    ''' Cell colours set by ValidateCell: green for a value the field accepts, coral for one it
    ''' rejects, and moccasin for an empty cell or an unparsable gender, which still counts as
    ''' valid.
    ''' </summary>
    Private ReadOnly CELL_VALID_COLOR As Color = Color.LightGreen
    Private ReadOnly CELL_INVALID_COLOR As Color = Color.LightCoral
    Private ReadOnly CELL_NULL_COLOR As Color = Color.Moccasin

    ''' <summary>
    ''' Applied to every selector column in AddColumns and, through the DgvData.ColumnAdded handler,
    ''' to every data column, so paired columns share the same floor.
    ''' </summary>
    Private Const COLUMN_MIN_WIDTH As Integer = 100

#End Region

#Region "[variables]"

    ''' <summary>
    ''' Import fields offered in the selectors. They are read only when DataSource is assigned, so
    ''' replacing them later changes nothing until the next assignment.
    ''' </summary>
    Private _fields As IEnumerable(Of IMatchingDataGridField)
    Private _datatable As DataTable
    ''' <summary>
    ''' Built by AddColumns from Fields and keyed by DisplayName. The selectors list these keys, and
    ''' every chosen selector value is turned back into a field through this dictionary.
    ''' </summary>
    Private fieldNameDict As Dictionary(Of String, IMatchingDataGridField)

    ''' <summary>
    ''' The single row of DgvColumns, whose combo cells hold the chosen field for each column.
    ''' GetSelectedFieldValue reads the same row as Rows(0).
    ''' </summary>
    Private dropdownRow As DataGridViewRow

#End Region

#Region "[events]"

    ''' <summary>
    ''' Raised once for each validated cell, after its colour is set, with the cell position, the
    ''' value, the expected type and whether the value counted as valid.
    ''' </summary>
    Public Event CellValidateResults(sender As Object,
                                     e As MelraLin.UI.Import.CSV.MatchingDataGrid.Events.MatchingDataGridValidateResults)

    ''' <summary>
    ''' Raised before each batch of CellValidateResults, so a listener can drop the results of the
    ''' previous pass.
    ''' </summary>
    Public Event StartValidation(sender    As Object,
                                 e         As EventArgs)

    ''' <summary>
    ''' Raised after the selected rows have been removed from the DataTable.
    ''' </summary>
    Public Event RowDeleted(ByVal sender  As Object,
                            ByVal e       As EventArgs)


#End Region

#Region "[Constructor]"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Widths are copied by column index in both directions. This relies on both grids having
        ' the same number of columns in the same order.
        AddHandler DgvColumns.ColumnWidthChanged, Sub(sender As Object, e As DataGridViewColumnEventArgs)
                                                      DgvData.Columns(e.Column.Index).Width = e.Column.Width
                                                  End Sub
        AddHandler DgvData.ColumnWidthChanged, Sub(sender As Object, e As DataGridViewColumnEventArgs)
                                                    DgvColumns.Columns(e.Column.Index).Width = e.Column.Width
                                               End Sub

        ' Each grid drags the other sideways. If moving one grid makes it report a scroll of its
        ' own, the call back returns at once in ScrollAlong because the offsets already match.
        AddHandler DgvColumns.Scroll, Sub(sender As Object, e As ScrollEventArgs)
                                          ScrollAlong(DgvData, DgvColumns.HorizontalScrollingOffset)
                                      End Sub
        AddHandler DgvData.Scroll, Sub(sender As Object, e As ScrollEventArgs)
                                       ScrollAlong(DgvColumns, DgvData.HorizontalScrollingOffset)
                                   End Sub

        ' Row-header widths are kept equal so that the first columns of both grids start at the
        ' same horizontal position.
        AddHandler DgvColumns.RowHeadersWidthChanged, Sub()
                                                          DgvData.RowHeadersWidth = DgvColumns.RowHeadersWidth
                                                      End Sub
        AddHandler DgvData.RowHeadersWidthChanged, Sub()
                                                       DgvColumns.RowHeadersWidth = DgvData.RowHeadersWidth
                                                   End Sub
        ' Data columns are generated by the DataTable binding, not by AddColumns, so their minimum
        ' width is set here as they arrive.
        AddHandler DgvData.ColumnAdded, Sub(sender As Object, e As DataGridViewColumnEventArgs)
                                            e.Column.MinimumWidth = COLUMN_MIN_WIDTH
                                        End Sub

    End Sub

#End Region

#Region "[Properties]"

    Public Property Fields As IEnumerable(Of IMatchingDataGridField)
        Get
            Return _fields
        End Get
        Set(value As IEnumerable(Of IMatchingDataGridField))
            _fields = value
        End Set
    End Property

    Public Property DataSource As DataTable
        Get
            Return _datatable
        End Get
        Set(value As DataTable)
            ' Binding DgvData first makes it generate its columns. AddColumns then adds one
            ' selector per table column and resets every selector to ChooseFieldString.
            _datatable = value
            DgvData.DataSource = _datatable
            DgvData.Update()
            AddColumns()
        End Set
    End Property

    ''' <summary>
    ''' Placeholder shown as the first item of every selector, meaning that no field is chosen.
    ''' Every method here skips a column whose selector holds this text, so a field whose
    ''' DisplayName equals it could never be matched.
    ''' </summary>
    <System.ComponentModel.Browsable(True),
     System.ComponentModel.Localizable(True)>
    Public Property ChooseFieldString() As String = "[Kies veld]"

#End Region

#Region "[Methods]"

    Private Sub AddColumns()
        Dim index As Integer
        Dim rowindex As Integer

        ' Old selectors are removed even when the new table is Nothing or has no columns, which
        ' leaves no selector row behind.
        ClearColumns()
        If _datatable Is Nothing OrElse _datatable.Columns.Count = 0 Then Exit Sub

        ' Two fields with the same DisplayName make ToDictionary throw before any selector is
        ' built.
        fieldNameDict = (From flds In _fields
                         Select flds).ToDictionary(Function(x As IMatchingDataGridField) x.DisplayName)


        ' One combo column per table column. Auto-size is switched off so that widths change only
        ' through the user or the width-sync handlers.
        For i As Integer = 0 To _datatable.Columns.Count - 1
            index = DgvColumns.Columns.Add(New DataGridViewComboBoxColumn())
            DgvColumns.Columns(index).MinimumWidth = COLUMN_MIN_WIDTH
            DgvColumns.Columns(index).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Next

        ' The row is added after the columns, so it gets one combo cell per column.
        rowindex = DgvColumns.Rows.Add
        dropdownRow = DgvColumns.Rows.Item(rowindex)

        ' Every selector gets the same list with the placeholder first, so Items(0) is always
        ' ChooseFieldString. Setting it raises CellValueChanged, which for the placeholder only
        ' whitens the column.
        For Each cell As DataGridViewComboBoxCell In dropdownRow.Cells
            AddFieldsToCell(cell,
                            fieldNameDict.Keys.ToArray)

            cell.Value = cell.Items(0)
        Next

    End Sub

    Private Sub ClearColumns()
        ' The selector in edit is left first: clearing the columns under it throws. The grids go
        ' back to their first column too (the data follows through its Scroll handler): under Mono
        ' a grid keeps the first column it shows through Columns.Clear, and paints columns that are gone.
        DgvColumns.CurrentCell = Nothing
        ScrollAlong(DgvColumns, 0)
        DgvColumns.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Removes the columns of both grids but keeps DataSource and Fields. Assigning DataSource
    ''' again rebuilds the selectors.
    ''' </summary>
    Public Sub Clear()
        ClearColumns()
        DgvData.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Scrolls grid sideways to offset, where the other grid now stands. Scroll is also raised for
    ''' a vertical scroll, so the offset is read from the grid, not from the event. Under Mono the
    ''' HorizontalScrollingOffset setter only stores the value: the grid's own scroll-bar handler
    ''' (OnScrollBar, found once) moves it there.
    ''' </summary>
    Private Shared ReadOnly OnScrollBar As Reflection.MethodInfo = GetType(DataGridView).GetMethod("OnHScrollBarScroll", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)

    Private Shared Sub ScrollAlong(ByVal grid As DataGridView, ByVal offset As Integer)
        ' An equal offset returns at once. Besides saving work, this ends the back-and-forth
        ' between the two Scroll handlers.
        If grid.HorizontalScrollingOffset = offset Then Exit Sub
        grid.HorizontalScrollingOffset = offset
        For Each bar As HScrollBar In grid.Controls.OfType(Of HScrollBar)
            ' Clamped because a scroll bar rejects a Value above its Maximum: an offset of 500
            ' with a Maximum of 300 sets the Value to 300.
            bar.Value = Math.Min(offset, bar.Maximum)
        Next
        ' OnScrollBar is looked up by name among DataGridView's non-public members. Where that
        ' method does not exist, GetMethod gives Nothing, and only the setter and the bar value
        ' take effect.
        If OnScrollBar IsNot Nothing Then OnScrollBar.Invoke(grid, {grid, New ScrollEventArgs(ScrollEventType.ThumbPosition, offset)})
    End Sub

    Private Function GetUnusedFields() As IEnumerable(Of String)
        'Remove the count of used fields (celcount = combocount)
        Dim usedFields As New List(Of String)

        For Each cell As DataGridViewComboBoxCell In dropdownRow.Cells
            If usedFields.Contains(cell.Value) = False And CStr(cell.Value) <> ChooseFieldString Then usedFields.Add(cell.Value)
        Next

        Dim unused As New List(Of String)
        unused.Add(ChooseFieldString)
        Return usedFields.Except(fieldNameDict.Keys).ToList
    End Function

    Private Sub AddFieldsToCell(ByVal cell As DataGridViewComboBoxCell, ByVal fields As IList(Of String))
        cell.Items.Add(ChooseFieldString)
        cell.Items.AddRange(fields.ToArray)
    End Sub

    Private Function GetSelectedFieldValue(ByVal columnIndex As Integer) As String
        ' Row 0 is dropdownRow. The data column index also addresses the selector row, because
        ' both grids share column positions.
        Return DgvColumns.Rows.Item(0).Cells(columnIndex).Value
    End Function

    Private Function GetSelectedRowValue(ByVal row As DataGridViewRow,
                                         ByVal columnIndex As Integer) As String
        Return row.Cells(columnIndex).Value
    End Function

    Private Sub ClearColumnColor(ByVal columnIndex As Integer)
        For Each row As DataGridViewRow In DgvData.Rows
            ' The cells are reset to white rather than to a default colour, so a column whose
            ' field is taken back shows as unmatched.
            row.Cells(columnIndex).Style.BackColor = Color.White
        Next
    End Sub

    Private Sub ValidateCell(ByVal cell As DataGridViewCell,
                             ByVal field As IMatchingDataGridField)
        ' A DBNull value is replaced by an empty string in the cell itself, and so in its bound
        ' row, before any check.
        If IsDBNull(cell.Value) Then cell.Value = String.Empty

        ' The gender check applies only when ExpectedDataType is the Gender type's full name. A
        ' value StringToGender cannot parse is treated like an empty one below instead of being
        ' passed to validate.
        Dim invalidGender As Boolean = (field.ExpectedDataType = GetType(Domain.Enums.Gender).ToString() _
                                        AndAlso Not Converters.StringToGender.TryParse(CStr(cell.Value), Nothing))
        Dim IsValid As Boolean = False

        ' In VB string comparison an empty string equals Nothing, so empty cells land here too:
        ' they get the null colour and count as valid.
        If CStr(cell.Value) = Nothing Or invalidGender Then
            cell.Style.BackColor = CELL_NULL_COLOR
            IsValid = True
        Else
            If field.validate(cell.Value) Then
                'Valid
                cell.Style.BackColor = CELL_VALID_COLOR
                IsValid = True
            Else
                cell.Style.BackColor = CELL_INVALID_COLOR
            End If
        End If

        ' The value sent is the one after the DBNull replacement, so listeners never receive
        ' DBNull.
        Dim E As New Events.MatchingDataGridValidateResults
        E.columnIndex = cell.ColumnIndex
        E.rowIndex = cell.RowIndex
        E.Valid = IsValid
        E.Value = cell.Value
        E.ExpectedType = field.ExpectedDataType

        RaiseEvent CellValidateResults(Me,
                                       e:=E)
    End Sub

    Public Sub EnsureVisible(ByVal rowIndex As Integer,
                             ByVal cellIndex As Integer)
        ' Setting CurrentCell makes the grid scroll the cell into view.
        Dim cell As Windows.Forms.DataGridViewCell = DgvData.Rows(rowIndex).Cells(cellIndex)
        DgvData.CurrentCell = cell
    End Sub

    Public Sub ValidateAllCells()
        ' One StartValidation covers the whole pass. After it comes one CellValidateResults per
        ' cell in a matched column, while unmatched columns raise nothing and keep their colour.
        RaiseEvent StartValidation(Me,
                                   New EventArgs)

        For Each row As DataGridViewRow In DgvData.Rows
            For Each cell As DataGridViewCell In row.Cells
                If Not GetSelectedFieldValue(cell.ColumnIndex) = ChooseFieldString Then
                    Dim field As IMatchingDataGridField = Me.fieldNameDict.Item(GetSelectedFieldValue(cell.ColumnIndex))
                    ValidateCell(cell,
                                 field)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Counts the data columns whose selector holds a field: selectors set to placeholder, field A
    ''' and field B give 2.
    ''' </summary>
    Public Function CoupledFieldsCount() As Integer
        Dim count As Integer

        For Each col As DataGridViewColumn In DgvData.Columns
            If Not GetSelectedFieldValue(col.Index) = ChooseFieldString Then count += 1
        Next

        Return count
    End Function

    Public Function ConvertToContacts() As IEnumerable(Of Contact)
        ' One Tag, named from the current date and time, is made per call, and that same instance
        ' is added to every contact of this import.
        Dim tag As New Tag With {
              .Name = String.Format(My.Resources.LanguageResource.CsvImportTagName,
                                     Now.ToShortDateString(),
                                     Now.ToShortTimeString())
          }

        Dim results As New List(Of Contact)

        ' Every grid row yields a Contact, even when none of its values is set.
        For Each row As DataGridViewRow In DgvData.Rows
            Dim contact As New Contact
            contact.Tags.Add(tag)

            For Each cell As DataGridViewCell In row.Cells
                Dim selectedField As String = GetSelectedFieldValue(cell.ColumnIndex)

                If Not selectedField = ChooseFieldString Then 'first cell in first column = all is ok
                    ' Columns are handled left to right, so when two columns share one field, the
                    ' later column's SetValue runs last.
                    Dim field As IMatchingDataGridField = Me.fieldNameDict.Item(selectedField)

                    ' DBNull values and values the field rejects are skipped without notice. The
                    ' colours from ValidateCell play no part here; only validate decides.
                    If Not IsDBNull(cell.Value) Then
                        If field.validate(cell.Value) Then
                            field.SetValue(contact, cell.Value)
                        End If
                    End If
                End If
            Next

            results.Add(contact)
        Next

        Return results
    End Function

#End Region

#Region "[Eventhandlers]"

    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object,
                                                    ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
                                                    Handles DgvColumns.EditingControlShowing
        ' A field chosen in a selector counts at once, not only when the cell is left.
        RemoveHandler CType(e.Control, ComboBox).SelectedIndexChanged, AddressOf SelectorChosen
        ' The grid reuses its editing ComboBox between edits, so the handler is removed before it
        ' is added, keeping it attached only once.
        AddHandler CType(e.Control, ComboBox).SelectedIndexChanged, AddressOf SelectorChosen
    End Sub

    Private Sub SelectorChosen(ByVal sender As Object, ByVal e As EventArgs)
        ' The commit raises DgvColumns.CellValueChanged, which revalidates the whole column.
        DgvColumns.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub DgvColumns_CellValueChanged(ByVal sender As Object,
                                            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                            Handles DgvColumns.CellValueChanged
        Dim columnIndex As Integer = e.ColumnIndex
        Dim selectedField As String = GetSelectedFieldValue(columnIndex)
        Dim field As IMatchingDataGridField

        ' With no fields there is nothing to match, so no cell is coloured or reported.
        If fieldNameDict.Any Then

            ' Moving a column back to the placeholder only whitens it; no StartValidation or
            ' results are raised for it.
            If selectedField = ChooseFieldString Then
                ClearColumnColor(columnIndex)
                Exit Sub
            End If

            RaiseEvent StartValidation(Me, New EventArgs)

            For Each row As DataGridViewRow In DgvData.Rows
                field = fieldNameDict.Item(GetSelectedFieldValue(columnIndex))
                ValidateCell(row.Cells(columnIndex),
                             field)
            Next
        End If
    End Sub

    Private Sub DgvData_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvData.CellDoubleClick
        ' A header (row or column index -1) holds no cell to edit.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim selectedField As String = GetSelectedFieldValue(e.ColumnIndex)
        If selectedField <> ChooseFieldString Then

            Dim cell As DataGridViewCell = DgvData.Rows.Item(e.RowIndex).Cells(e.ColumnIndex)
            Dim field As IMatchingDataGridField = fieldNameDict.Item(GetSelectedFieldValue(e.ColumnIndex))
            Dim value As String = cell.Value

            Dim newValue As String = Nothing
            Dim yes As Boolean = False
            Dim empty As Boolean = False

            ' Each field type has its own editor form. The editor's value is written back as text:
            ' a date as a short date string and a gender as its localized enum text. Any other
            ' field type throws NotSupportedException.
            If TypeOf field Is CsvMatchingDataGridField(Of String) Then
                Dim strEditor As New FrmStringEditor
                ' An editor is seeded with the cell value only when it validates. Otherwise it
                ' gets its type's default: empty, 0, now, Male or empty.
                If value = Nothing OrElse Not field.validate(value) Then
                    strEditor.Value = String.Empty
                Else
                    strEditor.Value = cell.Value
                End If
                ' A cancelled dialog leaves yes False, so newValue is read but never written.
                yes = (strEditor.ShowDialog = Windows.Forms.DialogResult.OK)
                newValue = strEditor.Value.ToString
                empty = strEditor.Empty

            ElseIf TypeOf field Is CsvMatchingDataGridField(Of Integer) Then
                Dim intEditor As New FrmIntegerEditor
                If value = Nothing OrElse Not field.validate(value) Then
                    intEditor.Value = 0
                Else
                    intEditor.Value = cell.Value
                End If
                yes = (intEditor.ShowDialog = Windows.Forms.DialogResult.OK)
                newValue = intEditor.Value.ToString
                empty = intEditor.Empty

            ElseIf TypeOf field Is CsvMatchingDataGridField(Of DateTime) Then
                Dim dateEditor As New FrmDateEditor
                If value = Nothing OrElse Not field.validate(value) Then
                    dateEditor.Value = DateTime.Now
                Else
                    dateEditor.Value = cell.Value
                End If

                yes = (dateEditor.ShowDialog = Windows.Forms.DialogResult.OK)
                newValue = dateEditor.Value.ToShortDateString
                empty = dateEditor.Empty

            ElseIf TypeOf field Is CsvMatchingDataGridField(Of Domain.Enums.Gender) Then
                Dim gderEditor As New FrmGenderEditor
                If value = Nothing OrElse Not field.validate(value) Then
                    gderEditor.Value = Domain.Enums.Gender.Male
                Else
                    gderEditor.Value = Converters.StringToGender.CGender(cell.Value)
                End If
                yes = (gderEditor.ShowDialog = Windows.Forms.DialogResult.OK)
                newValue = Common.Helpers.EnumHelper.GetLocalizedEnumString(gderEditor.Value)
                empty = gderEditor.Empty

            ElseIf TypeOf field Is CsvMatchingDataGridField(Of UI.Import.CSV.Converters.StringToCountry) Then
                Dim cntryEditor As New Editors.FrmCountryEditor
                If value = Nothing OrElse Not field.validate(value) Then
                    cntryEditor.Value = String.Empty
                Else
                    cntryEditor.Value = Converters.StringToCountry.CCountry(cell.Value)
                End If
                yes = (cntryEditor.ShowDialog = Windows.Forms.DialogResult.OK)
                newValue = cntryEditor.Value
                empty = cntryEditor.Empty

            Else
                Throw New NotSupportedException()
            End If

            If yes Then
                ' Both an Empty result and a Nothing value store an empty string, never DBNull.
                ' This writes to the grid row's bound DataTable row, which stays right when the view
                ' is sorted.
                Dim boundRow As DataRow = CType(DgvData.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
                If Not empty And newValue IsNot Nothing Then
                    boundRow.Item(e.ColumnIndex) = newValue
                Else
                    boundRow.Item(e.ColumnIndex) = String.Empty
                End If
                RaiseEvent StartValidation(Me, New EventArgs)
                ValidateCell(cell, field)
            End If

        End If
    End Sub

#End Region

#Region "[Contextmenu Eventhandlers]"

#Region "[CmsCellValidateColumn]"

    Private Sub CmsCellValidateColumn_Click(sender As Object, e As EventArgs) Handles CmsCellValidateColumn.Click
        RaiseEvent StartValidation(Me, New EventArgs)
        ' The column comes from CurrentCell, not from the selection. CmsCell_Opening shows this
        ' item only when a single cell is selected, and enables it only when the current cell's
        ' column has a field.
        Dim columnIndex As Integer = DgvData.CurrentCell.ColumnIndex
        Dim field As IMatchingDataGridField = fieldNameDict.Item(GetSelectedFieldValue(columnIndex))

        If GetSelectedFieldValue(columnIndex) <> ChooseFieldString Then
            For Each row As DataGridViewRow In DgvData.Rows
                ValidateCell(row.Cells(columnIndex),
                             field)
            Next
        End If
    End Sub

#End Region

#Region "[CmsCellValidateSelectedCells]"

    Private Sub CmsCellValidateSelectedCells_Click(sender As Object, e As EventArgs) Handles CmsCellValidateSelectedCells.Click
        RaiseEvent StartValidation(Me, New EventArgs)

        ' Only selected cells in matched columns are validated and reported.
        For Each cell As DataGridViewCell In DgvData.SelectedCells
            If Not GetSelectedFieldValue(cell.ColumnIndex) = ChooseFieldString Then
                Dim field As IMatchingDataGridField = fieldNameDict.Item(GetSelectedFieldValue(cell.ColumnIndex))
                ValidateCell(cell,
                             field)
            End If
        Next
    End Sub

#End Region

    Private Sub CmsCell_Opening(ByVal sender As Object,
                                ByVal e As System.ComponentModel.CancelEventArgs) Handles CmsCell.Opening
        ' The column item is shown only for a single selected cell, and enabled only when that
        ' cell's column has a field.
        CmsCellValidateColumn.Visible = (DgvData.SelectedCells.Count = 1)
        CmsCellValidateColumn.Enabled = DgvData.CurrentCell IsNot Nothing AndAlso GetSelectedFieldValue(DgvData.CurrentCell.ColumnIndex) <> ChooseFieldString
    End Sub

    Private Sub CmsCellEmptySelectedCells_Click(sender As Object, e As EventArgs) Handles CmsCellEmptySelectedCells.Click

        RaiseEvent StartValidation(Me,
                                   New EventArgs)

        For Each cell As DataGridViewCell In DgvData.SelectedCells
            ' Every selected cell is emptied, including cells in unmatched columns, but only
            ' matched ones are revalidated and reported.
            cell.Value = String.Empty
            If Not GetSelectedFieldValue(cell.ColumnIndex) = ChooseFieldString Then
                Dim field As IMatchingDataGridField = Me.fieldNameDict.Item(GetSelectedFieldValue(cell.ColumnIndex))
                ValidateCell(cell,
                             field)
            End If
        Next
    End Sub

    Private Sub CmsCellRemoveRows_Click(sender As Object, e As EventArgs) Handles CmsCellRemoveRows.Click
        Dim removeRows As New List(Of Integer)

        For Each cell As DataGridViewCell In DgvData.SelectedCells
            ' A sorted grid shows the rows in another order, so the row's place in the DataTable is
            ' taken from its bound row.
            Dim tableIndex As Integer = DataSource.Rows.IndexOf(CType(DgvData.Rows(cell.RowIndex).DataBoundItem, DataRowView).Row)
            ' Several selected cells in one row give a single table index.
            If Not removeRows.Contains(tableIndex) Then
                removeRows.Add(tableIndex)
            End If
        Next

        ' Indices are removed from highest to lowest so that each removal leaves the lower ones in
        ' place. With table rows 2 and 5 selected, 5 is removed and then 2; removing 2 first would
        ' move row 5 to index 4.
        Dim rows = (From x As Integer In removeRows
                    Order By x Descending
                    Select x)

        For i As Integer = 0 To rows.Count - 1
            DataSource.Rows.RemoveAt(rows(i))
        Next

        ' With no rows left the selectors are removed, while the data columns stay.
        If Me.RowCount() = 0 Then ClearColumns()
        RaiseEvent RowDeleted(Me, New EventArgs)
    End Sub


    Public Function RowCount() As Integer
        Return DgvData.RowCount
    End Function


    Private Sub HanldeColumnAdded(ByVal sender As Object,
                                  ByVal e As DataGridViewColumnEventArgs) _
                              Handles DgvColumns.ColumnAdded,
                                      DgvData.ColumnAdded
        ' Columns of both grids get the same weight, so paired columns are sized alike wherever
        ' fill sizing applies.
        e.Column.FillWeight = 10F
    End Sub

#End Region

End Class
End Namespace
