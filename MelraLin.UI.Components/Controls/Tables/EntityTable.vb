Imports System.ComponentModel
Imports MelraLin.Domain.Attributes
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Interfaces
Imports MelraLin.Domain.Query
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Components.Controls.ExtendedBasis
Imports MelraLin.UI.Components.Controls.XPTableExtensions
Imports MelraLin.UI.Components.Events
Imports XPTable.Models

Namespace Controls.Tables
''' <summary>
''' A table showing one row per entity (the entity in the row's Tag). Columns are asked for with
''' AddColumn and made by LoadColumns; LoadEntities fills the rows on a background worker through
''' the subclass's LoadEntitiesInBackGround and then sorts by the asked sort column.
''' </summary>
Public MustInherit Class EntityTable(Of T As Class)
    Inherits XPTableEx

#Region "Events"
    Public Event EntityClicked(ByVal sender As Object, ByVal e As CellMouseObjectEventArgs(Of T))
    Public Event EntityDoubleClicked(ByVal sender As Object, ByVal e As CellMouseObjectEventArgs(Of T))
    Public Event LoadingFinished(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Progress of LoadEntities; at 100 the UserState is the Stopwatch of the load.
    ''' </summary>
    Public Event LoadingProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)
    Public Event AfterFirstPaint(ByVal sender As Object, ByVal e As EventArgs)
    Public Event BeforeColumnAdded(ByVal sender As Object, ByVal e As ColumnEventArgs)
#End Region

#Region "Fields"
    Private Structure ColumnRequest
        Public Field As EntityColumns
        Public Width As Integer
        Public Visible As Boolean
        Public AutoSize As Boolean
    End Structure

    Private ReadOnly _requests As New List(Of ColumnRequest)
    Private ReadOnly _columnMap As New List(Of KeyValuePair(Of EntityColumns, Column))
    Private _autoSizeColumn As Column
    Private _autoSizeMinWidth As Integer
    Private _sortColumn As EntityColumns = EntityColumns.Zero
    Private _sortOrder As ListSortDirection = ListSortDirection.Ascending
    Private _painted As Boolean
    Private _reloadPending As Boolean

    Friend WithEvents BackGroundWorkerLoader As New BackgroundWorker With {.WorkerReportsProgress = True}
#End Region

#Region "Properties"
    ''' <summary>
    ''' The entities LoadEntities shows; Nothing shows none.
    ''' </summary>
    <Browsable(False)>
    Public Property Entities As IEnumerable(Of T)

    ''' <summary>
    ''' True puts a check box column first (General_Selection); GetCheckedEntities reads it.
    ''' </summary>
    Public Property Checkboxes As Boolean

    ''' <summary>
    ''' Shown on a right click when one row is selected.
    ''' </summary>
    Public Property ContextMenuStripSingle As ContextMenuStrip

    ''' <summary>
    ''' Shown on a right click when several rows are selected.
    ''' </summary>
    Public Property ContextMenuStripMultiple As ContextMenuStrip

    ''' <summary>
    ''' The loaded columns in display order, with the EntityColumns key of each.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property ColumnMap As IEnumerable(Of KeyValuePair(Of EntityColumns, Column))
        Get
            Return _columnMap
        End Get
    End Property
#End Region

#Region "Columns"
    Public Sub AddColumn(ByVal field As EntityColumns)
        AddColumn(field, GetColumnType(field).DefaultWidth)
    End Sub

    Public Sub AddColumn(ByVal field As EntityColumns, ByVal width As Integer, Optional ByVal visible As Boolean = True, Optional ByVal autoSize As Boolean = False)
        _requests.Add(New ColumnRequest With {.Field = field, .Width = width, .Visible = visible, .AutoSize = autoSize})
    End Sub

    Public Sub AddColumn(ByVal columns As IEnumerable(Of EntityColumn))
        For Each cln As EntityColumn In columns
            If cln.Width > 0 Then AddColumn(cln.Field, cln.Width) Else AddColumn(cln.Field)
        Next
    End Sub

    ''' <summary>
    ''' Adds the columns of a view and takes its sort column and order.
    ''' </summary>
    Public Sub AddColumn(ByVal columns As IColumnable)
        AddColumn(columns.Columns)
        _sortColumn = columns.SortColumn
        _sortOrder = columns.SortOrder
    End Sub

    Public Sub ClearColumns()
        _requests.Clear()
        _columnMap.Clear()
        _autoSizeColumn = Nothing
        _sortColumn = EntityColumns.Zero
        ColumnModel.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Makes the asked columns; each column's kind follows its ColumnTypeAttribute.
    ''' </summary>
    Public Sub LoadColumns()
        _columnMap.Clear()
        _autoSizeColumn = Nothing
        ColumnModel.Columns.Clear()
        If Checkboxes Then CreateColumn(New ColumnRequest With {.Field = EntityColumns.General_Selection, .Width = GetColumnType(EntityColumns.General_Selection).DefaultWidth, .Visible = True})
        For Each request As ColumnRequest In _requests
            CreateColumn(request)
        Next
        SizeAutoSizeColumn()
    End Sub

    Private Sub CreateColumn(ByVal request As ColumnRequest)
        Dim type As Type = GetColumnType(request.Field).ColumnType
        Dim text As String = If(EnumHelper.GetLocalizedEnumDisplayString(request.Field), String.Empty)
        Dim cln As Column
        If type Is GetType(Boolean) Then
            cln = New CheckBoxColumn(String.Empty, request.Width, request.Visible)
        ElseIf type Is GetType(Image) Then
            cln = New ImageColumn(String.Empty, request.Width, request.Visible)
        ElseIf type Is GetType(Color) Then
            cln = New ColorsColumn(text, request.Width, request.Visible)
        ElseIf type Is GetType(Integer) Then
            cln = New NumberColumn(text, request.Width, request.Visible)
        ElseIf type Is GetType(DateTime) Then
            cln = New DateTimeColumn(text, request.Width, request.Visible)
        Else
            cln = New TextColumn(text, request.Width, request.Visible)
        End If

        RaiseEvent BeforeColumnAdded(Me, New ColumnEventArgs(request.Field, cln))
        ColumnModel.Columns.Add(cln)
        _columnMap.Add(New KeyValuePair(Of EntityColumns, Column)(request.Field, cln))
        If request.AutoSize Then
            _autoSizeColumn = cln
            _autoSizeMinWidth = request.Width
        End If
    End Sub

    Private Shared Function GetColumnType(ByVal field As EntityColumns) As ColumnTypeAttribute
        Return DirectCast(GetType(EntityColumns).GetField(field.ToString()).GetCustomAttributes(GetType(ColumnTypeAttribute), False)(0), ColumnTypeAttribute)
    End Function

    ''' <summary>
    ''' The autosize column takes the width the other visible columns leave.
    ''' </summary>
    Private Sub SizeAutoSizeColumn()
        If _autoSizeColumn Is Nothing Then Return
        Dim others As Integer = 0
        For Each cln As Column In ColumnModel.Columns
            If cln IsNot _autoSizeColumn AndAlso cln.Visible Then others += cln.Width
        Next
        _autoSizeColumn.Width = Math.Max(_autoSizeMinWidth, ClientSize.Width - others - SystemInformation.VerticalScrollBarWidth - 2)
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        SizeAutoSizeColumn()
    End Sub
#End Region

#Region "Loading"
    ''' <summary>
    ''' Fills the rows for Entities, one row per entity with one cell per ColumnMap entry. Runs on
    ''' the loader's worker thread.
    ''' </summary>
    Friend MustOverride Sub LoadEntitiesInBackGround(ByVal percentPerEntityBase As Double, ByRef stopWatch As Stopwatch)

    ''' <summary>
    ''' Reloads the rows from Entities in the background; LoadingFinished follows. A call while a
    ''' load runs loads again once it ends.
    ''' </summary>
    Public Sub LoadEntities()
        If BackGroundWorkerLoader.IsBusy Then
            _reloadPending = True
            Return
        End If
        TableModel.Selections.Clear()
        TableModel.Rows.Clear()
        BackGroundWorkerLoader.RunWorkerAsync()
    End Sub

    Private Sub BackGroundWorkerLoader_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackGroundWorkerLoader.DoWork
        Dim stopWatch As Stopwatch = Stopwatch.StartNew()
        If Entities IsNot Nothing Then
            Dim count As Integer = Entities.Count()
            If count > 0 Then LoadEntitiesInBackGround(100 / count, stopWatch)
        End If
        stopWatch.Stop()
        e.Result = stopWatch
    End Sub

    Private Sub BackGroundWorkerLoader_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles BackGroundWorkerLoader.ProgressChanged
        RaiseEvent LoadingProgressChanged(Me, e)
    End Sub

    Private Sub BackGroundWorkerLoader_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackGroundWorkerLoader.RunWorkerCompleted
        If e.Error IsNot Nothing Then Throw New InvalidOperationException(e.Error.Message, e.Error)
        If _reloadPending Then
            _reloadPending = False
            LoadEntities()
            Return
        End If
        Dim sortIndex As Integer = _columnMap.FindIndex(Function(kv) kv.Key = _sortColumn)
        If sortIndex >= 0 AndAlso ColumnModel.Columns(sortIndex).Sortable Then
            Sort(sortIndex, If(_sortOrder = ListSortDirection.Descending, SortOrder.Descending, SortOrder.Ascending))
        End If
        RaiseEvent LoadingProgressChanged(Me, New ProgressChangedEventArgs(100, e.Result))
        RaiseEvent LoadingFinished(Me, EventArgs.Empty)
    End Sub
#End Region

#Region "Entities"
    Public Function GetSelectedEntities() As IList(Of T)
        Return SelectedItems.Select(Function(r) DirectCast(r.Tag, T)).ToList()
    End Function

    ''' <summary>
    ''' The selected entities, or all shown when none is selected.
    ''' </summary>
    Public Function GetSelectedEntitiesOrAll() As IList(Of T)
        If SelectedItems.Length > 0 Then Return GetSelectedEntities()
        Return TableModel.Rows.Select(Function(r) DirectCast(r.Tag, T)).ToList()
    End Function

    ''' <summary>
    ''' The entities whose check box (column 0) is checked.
    ''' </summary>
    Public Function GetCheckedEntities() As IList(Of T)
        Return TableModel.Rows.Where(Function(r) r.Cells.Count > 0 AndAlso r.Cells(0).Checked).Select(Function(r) DirectCast(r.Tag, T)).ToList()
    End Function

    Public Sub MoveRow(ByVal index As Integer, ByVal newIndex As Integer)
        Dim row As Row = TableModel.Rows(index)
        TableModel.Rows.RemoveAt(index)
        TableModel.Rows.Insert(newIndex, row)
    End Sub
#End Region

#Region "Mouse and painting"
    Private Sub EntityTable_CellClick(ByVal sender As Object, ByVal e As XPTable.Events.CellMouseEventArgs) Handles Me.CellClick
        If e.Cell IsNot Nothing AndAlso e.Cell.Row IsNot Nothing Then RaiseEvent EntityClicked(Me, New CellMouseObjectEventArgs(Of T)(TryCast(e.Cell.Row.Tag, T), e))
    End Sub

    Private Sub EntityTable_CellDoubleClick(ByVal sender As Object, ByVal e As XPTable.Events.CellMouseEventArgs) Handles Me.CellDoubleClick
        If e.Cell IsNot Nothing AndAlso e.Cell.Row IsNot Nothing Then RaiseEvent EntityDoubleClicked(Me, New CellMouseObjectEventArgs(Of T)(TryCast(e.Cell.Row.Tag, T), e))
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If e.Button <> MouseButtons.Right Then Return
        Dim menu As ContextMenuStrip = If(SelectedItems.Length > 1, ContextMenuStripMultiple, If(SelectedItems.Length = 1, ContextMenuStripSingle, Nothing))
        If menu IsNot Nothing Then menu.Show(Me, e.Location)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Not _painted Then
            _painted = True
            RaiseEvent AfterFirstPaint(Me, EventArgs.Empty)
        End If
    End Sub
#End Region

End Class
End Namespace
