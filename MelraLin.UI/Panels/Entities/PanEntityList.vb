Imports MelraLin.Domain.Interfaces
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums
Imports MelraLin.BLL
Imports MelraLin.UI.Printing
Imports MelraLin.UI.Export
Imports MelraLin.UI.Forms.Dialogs
Imports MelraLin.BLL.Managers
Imports MelraLin.BLL.Caching
Imports MelraLin.UI.Settings
Imports System.ComponentModel
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Components.Controls.Tables
Imports XPTable
Imports MelraLin.UI.Components.Controls
Imports MelraLin.UI.Components.Controls.ExtendedBasis
Imports MelraLin.UI.Components.Menu

Namespace Panels.Entities
''' <summary>
''' Base for panels that list one entity type in an EntityTable, reload it on a background worker
''' and report progress, load time, selection count and list flags in the bottom status strip.
''' </summary>
Public MustInherit Class PanEntityList(Of T As EntityBase)
    Inherits Panels.PanBase
    Implements IEntityList

#Region "Events"
    'Single
    Public Event SingleEntityClicked(ByVal sender As Object, ByVal e As MelraLin.BLL.Events.EntityEventArgs)
    'Multi
    Public Event EntityClicked(ByVal sender As Object, ByVal e As MelraLin.BLL.Events.EntityEventArgs)
    'Multi
    Public Event EntityDeleted(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region "Members"
    Private WithEvents _entityList As EntityTable(Of T)
    Private WithEvents EntityRefreshBackgroundWorker As New BackgroundWorker
#End Region

#Region "Properties"
    Private _isCustomList As Boolean = False
    Public Property IsCustomList() As Boolean
        Get
            Return _isCustomList
        End Get
        Set(ByVal value As Boolean)
            _isCustomList = value
            ' The lightning icon marks the list as custom. Clearing the flag removes it.
            If _isCustomList Then
                LblCustomList.Image = My.Resources.BitmapResource.lightning
            Else
                LblCustomList.Image = Nothing
            End If
        End Set
    End Property

    Private _entityProvider As Func(Of IEntityCollection(Of T))
    Private _entities As IEntityCollection(Of T)

    Private _columnProvider As Func(Of IColumnable)
    Private _columns As IColumnable

    Friend Property EntityList() As EntityTable(Of T)
        Get
            Return _entityList
        End Get
        Set(ByVal value As EntityTable(Of T))
            _entityList = value
            ' Layout settings are applied to the new table at once. RefreshLayout dereferences
            ' EntityList, so assigning Nothing throws.
            RefreshLayout()
        End Set
    End Property
    Friend Property EntityBll As BaseManager(Of T)
    Public Property PanelManager As EntityListManager
#End Region

#Region "Constructor"
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()


        Me.CmsTabHeaderRefresh.Image = My.Resources.BitmapResource.page_refresh
        Me.CmsTabHeaderClose.Image = My.Resources.BitmapResource.application_delete

        Me.CmsTabHeaderClose.Text = My.Resources.CommonLanguage.EntityPanelContextMenuClose
        Me.CmsTabHeaderCloseAll.Text = My.Resources.CommonLanguage.EntityPanelContextMenuCloseAllButMe
        Me.CmsTabHeaderRefresh.Text = My.Resources.CommonLanguage.EntityPanelContextMenuRefresh

        ' Runs on a worker thread, so overrides of RefreshEntitiesBackground must not touch
        ' controls. They may set e.Result to a String, which becomes the panel title.
        AddHandler EntityRefreshBackgroundWorker.DoWork, Sub(sender As Object, e As DoWorkEventArgs) RefreshEntitiesBackground(sender, e)

        'When the background worker is done refreshing the data, load the entities and reset the loading state
        AddHandler EntityRefreshBackgroundWorker.RunWorkerCompleted, Sub(sender As Object, e As RunWorkerCompletedEventArgs)
                                                                         ' Entities are loaded into the table before the
                                                                         ' title and progress state are reset, and this runs
                                                                         ' whether or not the background work produced a
                                                                         ' result.
                                                                         LoadEntities()

                                                                         ' Nothing keeps the current title. Any non-String
                                                                         ' result makes the cast throw. A refresh that
                                                                         ' threw shows its error instead.
                                                                         If e.Error IsNot Nothing Then
                                                                             MessageBox.Show(e.Error.Message, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                                         ElseIf Not e.Result Is Nothing Then
                                                                             Me.Text = CType(e.Result, String)
                                                                         End If

                                                                         PrbLoading.Style = ProgressBarStyle.Blocks
                                                                         Me.IsLoadingAsync = False
                                                                     End Sub

    End Sub

#End Region

#Region "Interfacing & Public Methods"

    ''' <summary>
    ''' Raises the EntityClicked event for a single clicked item.
    ''' </summary>
    ''' <param name="ent"></param>
    ''' <remarks></remarks>
    Public Sub OnSingleEntityClicked(ByVal ent As EntityBase)
        RaiseEvent EntityClicked(Me, New MelraLin.BLL.Events.EntityEventArgs(ent))
    End Sub

    ''' <summary>
    ''' Raises the EntityClicked or SingleEntityClicked event. Based on the items selected.
    ''' SingleEntityClicked is raised when exactly one item is selected.
    ''' EntityClicked is raised otherwise.
    ''' </summary>
    ''' <param name="ent"></param>
    ''' <remarks></remarks>
    Public Sub OnEntityClicked(ByVal ent As EntityBase)
        ' SelectedItems.Count is read at the moment of the click. Exactly one selected row raises
        ' SingleEntityClicked, and any other count raises EntityClicked.
        If EntityList.SelectedItems.Count = 1 Then
            RaiseEvent SingleEntityClicked(Me, New MelraLin.BLL.Events.EntityEventArgs(ent))
        Else
            RaiseEvent EntityClicked(Me, New MelraLin.BLL.Events.EntityEventArgs(ent))
        End If
    End Sub

    ''' <summary>
    ''' Raises EntityDeleted event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub OnEntityDeleted(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent EntityDeleted(Me, New EventArgs())
    End Sub

    ''' <summary>
    ''' Gets or sets the entities
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Sub Entities(ByVal entityProvider As Func(Of IEntityCollection(Of T)))
        ' The provider is invoked once right away. A Nothing provider throws here.
        _entityProvider = entityProvider
        Entities(entityProvider.Invoke())
    End Sub
    Public Function Entities() As IEntityCollection(Of T)
        Return _entities
    End Function
    Private Sub Entities(ByVal ents As IEntityCollection(Of T))
        _entities = ents
    End Sub

    ''' <summary>
    ''' Gets or sets the columns
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Sub Columns(ByVal columnProvider As Func(Of IColumnable))
        _columnProvider = columnProvider
        Columns(columnProvider.Invoke())
    End Sub
    Public Function Columns() As IColumnable
        Return _columns
    End Function
    Public Sub Columns(ByVal clns As IColumnable)
        _columns = clns
    End Sub

    ''' <summary>
    ''' Reload the panel
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub ReloadPanel()
        ' Columns are cleared and rebuilt before the entities refresh, so the new rows land in the
        ' new column layout. Nothing happens while the application is closing or a refresh is
        ' already running.
        If Not My.Application.IsClosing And Not EntityRefreshBackgroundWorker.IsBusy Then
            EntityList.ClearColumns()
            RefreshColumns()
            RefreshEntities()
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the entities but on a background worker
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub RefreshEntitiesBackground(ByVal sender As Object, ByVal e As DoWorkEventArgs)
    End Sub

    ''' <summary>
    ''' Refreshes the entities
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub RefreshEntities()
        If Not My.Application.IsClosing And Not EntityRefreshBackgroundWorker.IsBusy Then
            ' The IsBusy guard above keeps RunWorkerAsync from being called on a running worker,
            ' which would throw. IsLoadingAsync stays True until the completed handler resets it.
            Me.IsLoadingAsync = True

            EntityRefreshBackgroundWorker.RunWorkerAsync()
            ' No percentage is known while the data is fetched, so a marquee runs until the
            ' completed handler switches back to blocks.
            PrbLoading.Style = ProgressBarStyle.Marquee
        End If
    End Sub

    ''' <summary>
    ''' Refresh the Columns
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub RefreshColumns()
        LoadColumns()
    End Sub

    ''' <summary>
    ''' Refresh the layout and settings of the Entity paneel
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub RefreshLayout()
        If Configuration.ApplicationEntitylistAlternateColorEnable = True Then
            Me.EntityList.AlternatingRowColor = Configuration.ApplicationEntitylistAlternateColor
            Me.EntityList.AlternatingRowSpan = Configuration.ApplicationEntitylistAlternateColorSpan
        Else
            ' With alternating colours off, a transparent colour and a span of 1 leave every row
            ' unchanged.
            Me.EntityList.AlternatingRowColor = Color.Transparent
            Me.EntityList.AlternatingRowSpan = 1
        End If

        If Configuration.ApplicationEntitylistSortColumnMark = True Then
            Me.EntityList.SortedColumnBackColor = Configuration.ApplicationEntitylistSortColumnColor
        Else
            ' Transparent leaves the sorted column unmarked.
            Me.EntityList.SortedColumnBackColor = Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' Loads the columns into the table
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub LoadColumns() Implements IEntityList.LoadColumns
    End Sub

    ''' <summary>
    ''' Loads the entities into the table
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub LoadEntities() Implements IEntityList.LoadEntities
    End Sub


    ''' <summary>
    ''' Get the Columns from a group and return a columnable (group =column/view)
    ''' </summary>
    ''' <param name="g"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function GetColumnsFromGroup(ByVal g As EntityGroup) As IColumnable
        ' A group with a custom view supplies its own columns. Otherwise contact and company
        ' groups get their defaults, and any other group type throws.
        If g.EnableCustomView Then
            Return g
        End If

        If TypeOf g Is ContactGroup Then
            Return MelraLin.BLL.Settings.ColumnSettings.ContactDefaults
        ElseIf TypeOf g Is CompanyGroup Then
            Return MelraLin.BLL.Settings.ColumnSettings.CompanyDefaults
        Else
            Throw New NotImplementedException
        End If
    End Function

    ''' <summary>
    ''' Prints all selected entities or when none selected all entities, with the print dialog
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Print() Implements IEntityList.Print
        ' The selected rows, or all rows when none are selected, are printed.
        Dim pc As New PrintController(Of T) With {.Entities = Me.EntityList.GetSelectedEntitiesOrAll()}
        pc.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' Exports all selected entities or when none selected all entities, with the export options form
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Export() Implements IEntityList.Export
        Dim ec As New ExportController(Of T) With {.Entities = Me.EntityList.GetSelectedEntitiesOrAll()}
        ec.ShowExportDialog()
    End Sub

    Public Sub ReverseSelection() Implements IEntityList.ReverseSelection
        Me._entityList.ReverseSelection()
    End Sub
    Public Sub SelectAll() Implements IEntityList.SelectAll
        Me._entityList.SelectAllTable()
    End Sub
#End Region

#Region "IEntityList Interfacing"


    Private ReadOnly Property TheEntityList() As XPTable.Models.Table Implements IEntityList.EntityList
        Get
            ' Exposes the table as its XPTable base type for IEntityList.
            Return _entityList
        End Get
    End Property
#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Checks if the last query has time specific phrases and shows the correct icon on the toolbar
    ''' </summary>
    ''' <param name="c"></param>
    ''' <returns>Boolean if it is time dependent </returns>
    ''' <remarks></remarks>
    Friend Function IsTimeDependant(ByVal c As IEnumerable(Of Critirea)) As Boolean
        ' Nothing returns False but leaves the clock icon as it was. An empty sequence clears it.
        If c Is Nothing Then Return False
        ' These operators compare against the current time, so the same query can return different
        ' rows later.
        Dim timeDependant As Boolean = c.Where(Function(d) d.Operator = Operators.DATE_PAST Or d.Operator = Operators.DATE_PAST_OR_COMING Or d.Operator = Operators.DATE_COMING).Any()
        If timeDependant Then
            Me.LblTimeDependant.Image = My.Resources.BitmapResource.clock_error
            Return True
        End If

        Me.LblTimeDependant.Image = Nothing
        Return False
    End Function
    Protected Sub DeleteSelectedEntities()
        ' The selection is captured now, when the manager is built. The AfterDelete handlers run
        ' in the order added: refresh first, then EntityDeleted.
        Dim edm As New EntityDeleteManager(Of T)(Me.EntityBll, _entityList.GetSelectedEntities())
        AddHandler edm.AfterDelete, Sub() RefreshEntities()
        AddHandler edm.AfterDelete, AddressOf OnEntityDeleted
        edm.AskConfimation = True
        edm.Delete()
    End Sub

    Private Sub PanEntityList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is on, so Delete reaches the panel even while the table has focus. An empty
        ' selection ignores the key.
        If _entityList.SelectedItems.Length = 0 Then Exit Sub
        If Not e.KeyCode = Keys.Delete Then Exit Sub
        DeleteSelectedEntities()
    End Sub

    Private Sub _entityList_AfterFirstPaint(ByVal sender As Object, ByVal e As EventArgs) Handles _entityList.AfterFirstPaint
        ' Gridlines are applied only after the table has painted once.
        Me._entityList.GridLines = Configuration.ApplicationEntityListGridlines
    End Sub

    Private Sub _entityList_LoadingProgressChanged(ByVal sender As Object, ByVal e As ComponentModel.ProgressChangedEventArgs) Handles _entityList.LoadingProgressChanged
        ' When the table reports 100, UserState must be a Stopwatch. For example, 100 with 350 ms
        ' elapsed shows "350 ms", and the bar drops back to 0.
        PrbLoading.Value = e.ProgressPercentage
        If PrbLoading.Value = 100 Then
            LblLoading.Text = CType(e.UserState, Stopwatch).ElapsedMilliseconds & " ms"
            PrbLoading.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' When the refresh is clicked in the tab header contextmenu refresh the entities
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CmsTabHeaderRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmsTabHeaderRefresh.Click
        RefreshEntities()
    End Sub

    ''' <summary>
    ''' When the close is clicked in the tab header contextmenu, close this form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CmsTabHeaderClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmsTabHeaderClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes all the other tab/windows that are currently open
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CmsTabHeaderCloseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmsTabHeaderCloseAll.Click
        ' Without a PanelManager, "close all but this" does nothing.
        If Not Me.PanelManager Is Nothing Then
            Me.PanelManager.CloseAllButCurrent()
        End If
    End Sub

    Private Sub _entityList_LoadingFinished(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _entityList.LoadingFinished
        ' Reuses the selection handler so the count label reflects the new row count. That handler
        ' does not read its event argument, so Nothing is passed.
        _entityList_SelectionChanged(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Handles the selection Change and updates the label count
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _entityList_SelectionChanged(ByVal sender As Object, ByVal e As XPTable.Events.SelectionEventArgs) Handles _entityList.SelectionChanged
        ' Shows selected rows over total rows, for example "3 / 120".
        LblListCount.Text = String.Format("{0} / {1}", _entityList.SelectedItems.Count, _entityList.RowCount)
    End Sub

#End Region

End Class
End Namespace
