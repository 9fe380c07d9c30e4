Imports MelraLin.Domain


Namespace UserControls.Edit
Public Class SortEditor

    ' Occurs when fields order is changed or columns added or removed.
    Public Event GroupChanged(sender As Object, e As EventArgs)
    Private Loading As Boolean

    ' Entity with columns to be sorted.
    Dim WithEvents _columnable As Domain.Interfaces.IColumnable

    ' Collection of columns to be sorted.
    Private WithEvents Columns As Domain.Entities.IEntityCollection(Of Domain.Query.EntityColumn)

    ' Dictonary to map column display strings to EntityColumn enumerates.
    Private ColumnLocalMap As New Dictionary(Of String, Enums.EntityColumns)

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        ' The order of these two items must match ListSortDirection, because SelectedIndex is
        ' stored as SortOrder: 0 is Ascending, 1 is Descending.
        CmbSortOrder.Items.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(ComponentModel.ListSortDirection.Ascending))
        CmbSortOrder.Items.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(ComponentModel.ListSortDirection.Descending))

    End Sub


    Property Columnable As Domain.Interfaces.IColumnable
        Get
            Return _Columnable
        End Get
        Set(value As Domain.Interfaces.IColumnable)
            _Columnable = value
            ' GroupChanged is handled by LoadColumns, so assigning a value reloads both combo
            ' boxes. Assigning Nothing leaves them as they were.
            OnGroupChanged()

        End Set
    End Property

    Sub OnGroupChanged()

        RaiseEvent GroupChanged(Me, New EventArgs)

    End Sub

    Sub LoadColumns() Handles Me.GroupChanged

        If Not _columnable Is Nothing Then
            ' Setting the DataSource in LoadColumnList raises SelectedIndexChanged for the first
            ' item. This flag keeps that handler from overwriting SortColumn before the saved
            ' column is restored.
            Loading = True


            ' Assigning through WithEvents moves the CollectionChanged handler to the new
            ' collection.
            Columns = _Columnable.Columns
            CmbSortOrder.SelectedIndex = _Columnable.SortOrder
            LoadColumnList()

            Loading = False
        End If


    End Sub

    Function Validate() As Boolean
        Validate = True
        ' A SortColumn of 0 means no sort column has been chosen. Columnable must be set before
        ' this is called.
        If _columnable.SortColumn = 0 Then
            MessageBox.Show(My.Resources.CommonLanguage.SaveGroupViewNoSortColumn, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Validate = False
        End If
    End Function

    Sub CheckForMissingSortColumn()
        'After a column has been removed from the grid, the group view item must update the
        'last column. This should happen automatic but as closing and re-opening the grid obviously
        'is far behind by a another column as to check for a missing sort column and correct it.

        If ((Columns.Any) And (Columnable.SortColumn = 0)) Then
            Me.Columnable.SortColumn = Me.Columns.First.Field

        End If

    End Sub

    Private Sub LoadColumnList()
        ' Compares current column with column list and replaces column if necessary.

        ColumnLocalMap.Clear()


        ' Add column to map.
        For Each c As Domain.Query.EntityColumn In Me.Columns
            ' Add throws if two columns give the same display string.
            ColumnLocalMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumDisplayString(c.Field), c.Field)
        Next


        CmbSortColumn.DataSource = ColumnLocalMap.Keys.ToList


        Dim current As String = MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumDisplayString(Columnable.SortColumn)

        ' A sort column that is missing from the list falls back to the first column. With no
        ' columns, SortColumn is left unchanged and nothing is selected.
        If Not current Is Nothing AndAlso CmbSortColumn.Items.Contains(current) Then
            CmbSortColumn.SelectedItem = MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumDisplayString(Columnable.SortColumn)
        Else
            If Me.Columns.Count <> 0 Then
                Me.Columnable.SortColumn = Me.Columns(0).Field
                CmbSortColumn.SelectedItem = MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumDisplayString(Me.Columnable.SortColumn)
            End If

        End If

    End Sub


    Private Sub CmbSortOrder_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSortOrder.SelectedIndexChanged
        Me.Columnable.SortOrder = CmbSortOrder.SelectedIndex
    End Sub

    Private Sub CmbSortColumn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSortColumn.SelectedIndexChanged
        If Not Loading And CmbSortColumn.SelectedItem IsNot Nothing Then
            Dim HelperColumn = MelraLin.Domain.Helpers.HelperColumn.GetInstance
            Columnable.SortColumn = Me.ColumnLocalMap.Item(CmbSortColumn.SelectedItem)
        End If
    End Sub

    Private Sub Columns_CollectionChanged(sender As Object, e As EventArgs) Handles Columns.CollectionChanged

        ' Check if sort column still exists.
        Dim Found As Boolean = False
        For Each col As Domain.Query.EntityColumn In Me.Columns
            If col.Field = Me.Columnable.SortColumn Then
                Found = True
                Exit For
            End If
        Next

        ' Change sort column if sort column was deleted.
        If Not Found And Me.Columns.Count <> 0 Then Me.Columnable.SortColumn = Me.Columns(0).Field

        ' Reload columns.
        LoadColumns()
    End Sub


End Class
End Namespace
