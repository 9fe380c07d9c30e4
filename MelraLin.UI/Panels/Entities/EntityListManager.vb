' Keeps docked entity list panels in two collections. A dictionary holds panels opened for a
' group, with at most one live panel per group. A list holds views built from a sequence of
' entities. Both creation paths show the new panel in the dock panel, send entity clicks to the
' shared summary tab and hook the panel's disposal. Disposed group panels are removed lazily on
' the next group lookup, while views leave their list when they are disposed. Save and delete
' events from the form pool refresh only the active panel and the summary, and every close first
' waits for the panel's asynchronous load.
Imports MelraLin.UI.Panels.Entities
Imports MelraLin.UI.Common
Imports WeifenLuo.WinFormsUI.Docking
Imports MelraLin.BLL.Managers

Namespace Panels.Entities


  ''' <summary>
  ''' Manages how the Entity Lists are created together with 
  ''' the related forms.
  ''' Handles the method being called more than once with the same entity, 
  ''' and correctly shows the list that has already been opend. 
  ''' It also cleans up the collection of pointers to the entity lists
  ''' that are no longer used, when the associated forms have been closed.
  ''' </summary>
  ''' <remarks></remarks>
  Public Class EntityListManager

#Region "Members"

    ''' <summary>
    ''' One panel per group; entries for closed panels stay here until EntityListExists runs again.
    ''' </summary>
    Private WithEvents _panelGroupMap As New Dictionary(Of Domain.Entities.Group, PanBase)
    ''' <summary>
    ''' Views built from entity sequences are never reused, so each call to the generic
    ''' NewEntityList adds one.
    ''' </summary>
    Private WithEvents _panelViewList As New List(Of PanBase)
    Private WithEvents _dockPanel As DockPanel
    Private WithEvents _summaryTab As UserControls.Edit.SummaryTab
    ''' <summary>
    ''' Declared WithEvents so its EntityDeleted and EntitySaved events reach the Handles methods
    ''' below; setting EntityFromPool moves those handlers to the new instance.
    ''' </summary>
    Private WithEvents _frmPool As EntityFormManager

#End Region

#Region "Properties"

    Public Property EntityFromPool() As EntityFormManager
      Get
        Return _frmPool
      End Get
      Set(ByVal value As EntityFormManager)
        _frmPool = value
      End Set
    End Property

    Public Property DockPanel() As WeifenLuo.WinFormsUI.Docking.DockPanel
      Get
        Return _dockPanel
      End Get
      Set(ByVal value As WeifenLuo.WinFormsUI.Docking.DockPanel)
        _dockPanel = value
      End Set
    End Property

    Public Property SummaryTab() As UserControls.Edit.SummaryTab
      Get
        Return _summaryTab
      End Get
      Set(ByVal value As UserControls.Edit.SummaryTab)
        _summaryTab = value
      End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Returns the live panel for the group, brought to the front, or creates, registers and shows
    ''' a new one; a Directory yields Nothing and any other group type throws NotSupportedException.
    ''' </summary>
    Public Function NewEntityList(ByVal ent As Domain.Entities.Group) As PanBase
      Dim pan = EntityListExists(ent)
      If pan Is Nothing Then
        If TypeOf ent Is Domain.Entities.ContactGroup Then
          Dim newPan = New PanContactList(CType(ent, Domain.Entities.ContactGroup))
          _panelGroupMap.Add(ent, newPan)
          newPan.PanelManager = Me
          newPan.Show(DockPanel)
          AddHandler newPan.SingleEntityClicked, AddressOf Me.LoadSummary
          AddHandler newPan.EntityDeleted, AddressOf Me.ClearSummary
          pan = newPan
        ElseIf TypeOf ent Is Domain.Entities.CompanyGroup Then
          Dim newPan = New PanCompanyList(CType(ent, Domain.Entities.CompanyGroup))
          _panelGroupMap.Add(ent, newPan)
          newPan.PanelManager = Me
          newPan.Show(DockPanel)
          AddHandler newPan.SingleEntityClicked, AddressOf Me.LoadSummary
          AddHandler newPan.EntityDeleted, AddressOf Me.ClearSummary
          pan = newPan
        ElseIf TypeOf ent Is Domain.Entities.Directory Then
          pan = Nothing
        Else
          Throw New NotSupportedException
        End If
      End If
      ' This block also runs for reused panels, so caption, icon and pools are set again from the
      ' group, and the Disposed handler is attached again on each call.
      If pan IsNot Nothing Then
        ' An IconId of zero means no icon, and the panel keeps its current one.
        If ent.IconId <> 0 Then
          Dim iconMan As New IconManager
          If iconMan.GetIcon(ent.IconId) IsNot Nothing Then
            pan.Icon = Icon.FromHandle(iconMan.GetIcon(ent.IconId).Icon.GetHicon)
          End If
        End If
        pan.Text = ent.ToString
        pan.EntityPanelPool = Me
        pan.EntityFormPool = EntityFromPool
        AddHandler pan.Disposed, AddressOf Me.OnPanelDispose
      End If
      Return pan
    End Function

    ''' <summary>
    ''' Builds a view with the default columns for Contact or Company; T must match one of them
    ''' exactly, so any other type, subclasses included, throws NotSupportedException.
    ''' </summary>
    Public Function NewEntityList(Of T As Domain.Entities.EntityBase)( _
                        ByVal ents As IEnumerable(Of T), _
                        ByVal clns As Domain.Interfaces.IColumnable, _
                        ByVal displayString As String) As PanBase
      Dim pan As PanBase = Nothing
      If GetType(T) Is GetType(Domain.Entities.Contact) Then
        ' The cast holds because T was just checked to be Contact.
        Dim newPan = New PanContactList(CType(ents, IEnumerable(Of Domain.Entities.Contact)), BLL.Settings.ColumnSettings.ContactDefaults, displayString)
        _panelViewList.Add(newPan)
        newPan.PanelManager = Me
        newPan.LoadColumns()
        newPan.LoadEntities()
        newPan.Show(DockPanel)
        AddHandler newPan.EntityClicked, AddressOf Me.LoadSummary
        pan = newPan
      ElseIf GetType(T) Is GetType(Domain.Entities.Company) Then
        Dim newPan = New PanCompanyList(CType(ents, IEnumerable(Of Domain.Entities.Company)), BLL.Settings.ColumnSettings.CompanyDefaults, displayString)
        _panelViewList.Add(newPan)
        newPan.PanelManager = Me
        newPan.LoadColumns()
        newPan.LoadEntities()
        newPan.Show(DockPanel)
        AddHandler newPan.EntityClicked, AddressOf Me.LoadSummary
        pan = newPan
      ElseIf GetType(T) Is GetType(Domain.Entities.Directory) Then
        pan = Nothing
      Else
        Throw New NotSupportedException
      End If
      If pan IsNot Nothing Then
        pan.EntityPanelPool = Me
        pan.EntityFormPool = EntityFromPool
        AddHandler pan.Disposed, AddressOf Me.OnPanelDispose
      End If
      Return pan
    End Function

    ''' <summary>
    ''' Matches a live panel by the group's Id when it is non-zero, or by its temporary identifier,
    ''' and returns it or Nothing. A new group with no temporary identifier cannot be matched, so it
    ''' always gets a new panel.
    ''' </summary>
    Private Function EntityListExists(ByVal ent As Domain.Entities.Group) As PanBase
      Dim nullPanel As PanBase = Nothing
      If ent.IsNew And ent.TempIdentifier = Nothing Then
        Return nullPanel
      Else
        ' Keys of closed panels are removed after the loop, because removing from a Dictionary
        ' while enumerating its Keys throws; keys after a match are not visited.
        Dim disposedKeys As New List(Of Domain.Entities.Group)
        For Each key In _panelGroupMap.Keys
          If (ent.Id <> 0 And key = ent OrElse _
          ent.TempIdentifier <> Nothing And key.TempIdentifier = ent.TempIdentifier) And _
            Not _panelGroupMap.Item(key).IsDisposed Then
            nullPanel = _panelGroupMap.Item(key)
            nullPanel.BringToFront()
            Exit For
          ElseIf _panelGroupMap.Item(key).IsDisposed Then
            disposedKeys.Add(key)
          End If
        Next
        'Clean up the pointer to the disposed list
        For Each key In disposedKeys
          _panelGroupMap.Remove(key)
        Next
        Return nullPanel
      End If
    End Function

    ''' <summary>
    ''' For group panels this Remove finds nothing and returns False; those panels are removed by
    ''' EntityListExists instead.
    ''' </summary>
    Private Sub OnPanelDispose(ByVal sender As Object, ByVal e As EventArgs)
      If TypeOf sender Is PanBase Then
        _panelViewList.Remove(sender)
      End If
    End Sub

    Public Sub CloseAll()
      ' GetAllLists returns a materialized list, so panels leaving _panelViewList as they dispose
      ' during Close do not disturb this loop.
      For Each pan In GetAllLists()
        WaitForAsyncFinished(pan)
        pan.Close()
      Next
    End Sub

    Public Sub CloseAllButCurrent()
      For Each pan In GetAllLists()
        If DockPanel.ActiveDocument IsNot pan Then
          WaitForAsyncFinished(pan)
          pan.Close()
        End If
      Next
    End Sub

    Public Sub CloseCurrent()
      Dim pan = GetVisibleMainPanel()
      If pan IsNot Nothing Then
        WaitForAsyncFinished(pan)
        pan.Close()
      End If
    End Sub

    ''' <summary>
    ''' Shows a modal wait form bound to the panel while it is still loading asynchronously, so the
    ''' panel is not closed partway through a load.
    ''' </summary>
    Private Sub WaitForAsyncFinished(ByVal pan As PanBase)
      If pan.IsLoadingAsync Then
        Dim frm As New FrmWait(pan)
        frm.ShowDialog()
        frm.Dispose()
      End If
    End Sub

    Public Function GetVisibleMainPanel() As UI.Panels.PanBase
      Dim pan As PanBase = Nothing
      Dim panList = New List(Of PanBase)(_panelViewList)
      panList.AddRange(_panelGroupMap.Values)
      For Each p In panList
        If DockPanel.ActiveDocument Is p AndAlso p.DockState = DockState.Document Then
          pan = p
          Exit For
        End If
      Next
      Return pan
    End Function

    Public Function GetViews() As IEnumerable(Of PanBase)
      ' Filtered lazily: the result reflects the list at enumeration time, unlike GetAllLists.
      Return _panelViewList.Where(Function(p) Not p.IsDisposed)
    End Function

    Public Function GetEntityLists() As IEnumerable(Of PanBase)
      Return _panelGroupMap.Values.Where(Function(p) Not p.IsDisposed)
    End Function

    Public Function GetAllLists() As IEnumerable(Of PanBase)
      Return _panelGroupMap.Values.Concat(_panelViewList).Where(Function(p) Not p.IsDisposed).ToList
    End Function

    Public Sub UpdateGridlines()
      For Each list In GetAllLists.Where(Function(l) TypeOf l Is UI.Panels.Entities.IEntityList)
        CType(list, IEntityList).EntityList.GridLines = _
                        Settings.Configuration.ApplicationEntityListGridlines
      Next
    End Sub

    ''' <summary>
    ''' Overload with the EventHandler signature, so it can be attached to ordinary events.
    ''' </summary>
    Public Sub RefreshEntitiesVisiblePanels(ByVal sender As Object, ByVal e As EventArgs)
      RefreshEntitiesVisiblePanels()
    End Sub

    ''' <summary>
    ''' Only the active document is refreshed; other panels keep their current data. The loop walks
    ''' a copy combining both collections.
    ''' </summary>
    Public Sub RefreshEntitiesVisiblePanels() Handles _frmPool.EntityDeleted, _frmPool.EntitySaved
      Dim panListCopy = New List(Of PanBase)(_panelViewList)
      panListCopy.AddRange(_panelGroupMap.Values)
      For Each pan In panListCopy
        If DockPanel.ActiveDocument Is pan Then
          pan.RefreshEntities()
        End If
      Next
    End Sub

    Public Sub RefeshLayout()
      For Each pan In GetAllLists()
        pan.RefreshLayout()
      Next pan
    End Sub

    Public Sub RefeshColumns()
      For Each pan In GetAllLists()
#If DEBUG Then
        ' Traced only in debug builds.
        Trace.WriteLine("Reloading pan layout and entities for pan..." + pan.Text)
#End If
        pan.RefreshColumns()
        pan.RefreshEntities()
      Next pan
    End Sub

    Public Sub LoadSummary(ByVal sender As Object, ByVal e As BLL.Events.EntityEventArgs)
      SummaryTab.Entity = e.Entity
      SummaryTab.LoadSummary()
    End Sub

    Private Sub ReLoadSummary(ByVal sender As Object, ByVal e As BLL.Events.EntityEventArgs) _
                              Handles _frmPool.EntitySaved
      ' Reloads only when the saved entity equals the one the tab shows, and that one is replaced
      ' by the saved instance.
      If e.Entity = SummaryTab.Entity Then
        SummaryTab.Entity = e.Entity
        SummaryTab.LoadSummary()
      End If
    End Sub

    ''' <summary>
    ''' Also attached to each group panel's EntityDeleted event; the summary is cleared whichever
    ''' entity was deleted.
    ''' </summary>
    Public Sub ClearSummary(ByVal sender As Object, ByVal e As EventArgs) _
                              Handles _frmPool.EntityDeleted
      SummaryTab.ClearSummary()
    End Sub

#End Region

  End Class

End Namespace
