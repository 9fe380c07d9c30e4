' Shows contacts in a table panel that works in one of two modes. In group mode, the group and its
' members are reloaded from the group and contact managers on each refresh. In custom-list mode,
' the panel holds a chosen set of contacts with given columns and title, and it has no group. The
' overrides RefreshColumns, RefreshEntitiesBackground, LoadColumns and LoadEntities fill Columns
' and Entities and push them into LstContacts. Context-menu handlers act on the selected rows, and
' toolbar buttons act on the selection or all rows: they open forms, export, mail, save category
' and tag edits, or copy contacts into other views.
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Interfaces
Imports MelraLin.Domain.Extensions
Imports MelraLin.Domain.Enums
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain
Imports MelraLin.UI.Components.Events
Imports MelraLin.UI.Forms.Entities
Imports MelraLin.UI.Forms.Dialogs
Imports MelraLin.UI.Export
Imports MelraLin.BLL.Settings

Namespace Panels.Entities
Public Class PanContactList
#Region "Initialize"
    Inherits PanContactListNonVisual

    ''' <summary>
    ''' Stays Nothing for custom lists; every refresh method branches on whether this is set.
    ''' </summary>
    Private ContactGroup As ContactGroup

    Private bllContacts As New ContactManager
    Private bllGroups As New GroupManager

    Public Sub New()
        InitializeComponent()
        ' The other constructors chain through Me.New(), so these are already set before they
        ' assign a group or entities.
        Me.EntityBll = New ContactManager
        Me.EntityList = LstContacts
        Me.Icon = System.Drawing.Icon.FromHandle(My.Resources.BitmapResource.group.GetHicon)
    End Sub

    Public Sub New(ByVal group As ContactGroup)
        Me.New()
        Me.ContactGroup = group

        ' Columns are settled before entities are loaded, so rows are built against the group's
        ' column layout.
        RefreshColumns()
        RefreshEntities()
    End Sub

    Public Sub New(ByVal ents As IEnumerable(Of Contact), ByVal clns As IColumnable, ByVal displayString As String)
        Me.New()
        ' Makes the Remove from View context item visible in CmsContact_Opening.
        IsCustomList = True
        Me.Icon = System.Drawing.Icon.FromHandle(My.Resources.BitmapResource.group_shortcut.GetHicon)
        ' Entities is given a loader rather than a list, so the contacts are fetched from
        ' ContactManager by their ids.
        Me.Entities(Function() Me.bllContacts.GetContactsByIds(ents.ToIdList))
        Me.Columns(clns)
        Me.Text = displayString
    End Sub
#End Region

#Region "Loading"
    Public Overrides Sub InitializeToolbarButtons()
        MyBase.InitializeToolbarButtons()

        ' The provider is a function, so the selection is read when the button is used, not when
        ' the toolbar is built.
        Me.ToolStripItemsOverrides.Add("EntityListPrint", New Printing.ToolStripDropContactPrintingButton With {
            .Text = Nothing,
            .EntityProvider = Function() Me.LstContacts.GetSelectedEntitiesOrAll()
        })

        Me.ToolStripItemsOverrides.Add("EntityListMassMail", New ToolStripButton(Nothing, My.Resources.BitmapResource.emails_recursive, AddressOf EmailEntityList))
        Me.ToolStripItemsOverrides.Add("EntityListExport", New ToolStripButton(Nothing, My.Resources.BitmapResource.page_go, AddressOf ExportEntityList))
    End Sub

    Public Overrides Sub LoadColumns()
        ' Rows are cleared before the columns change; the image column always comes first,
        ' followed by the current Columns.
        Me.LstContacts.TableModel.Rows.Clear()
        Me.LstContacts.ClearColumns()
        Me.LstContacts.AddColumn(EntityColumns.General_Image)
        Me.LstContacts.AddColumn(Me.Columns)
        Me.LstContacts.LoadColumns()
    End Sub

    Public Overrides Sub LoadEntities()
        Me.LstContacts.Entities = Me.Entities()
        Me.LstContacts.LoadEntities()

        If Me.ContactGroup IsNot Nothing Then
            Me.IsTimeDependant(Me.ContactGroup.Critiria)
        End If
    End Sub

    Public Overrides Sub RefreshEntitiesBackground(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' There are three cases. If the group still exists, it is reloaded so edited criteria
        ' apply, and its name becomes the result. If it was deleted, the old copy still drives the
        ' query. With no group, the current contacts are re-fetched by id, so edits appear but
        ' membership is unchanged and no result is set.
        If Me.ContactGroup IsNot Nothing AndAlso Me.bllGroups.Exists(Me.ContactGroup.Id) Then
            Me.ContactGroup = Me.bllGroups.GetGroup(Me.ContactGroup.Id)
            Me.Entities(Function() Me.bllContacts.GetContactsByGroup(Me.ContactGroup))
            e.Result = Me.ContactGroup.Name
        ElseIf Me.ContactGroup IsNot Nothing Then
            Me.Entities(Function() Me.bllContacts.GetContactsByGroup(Me.ContactGroup))
            e.Result = Me.ContactGroup.Name
        Else
            Me.Entities(Function() Me.bllContacts.GetContactsByIds(Me.Entities.ToIdList))
        End If
    End Sub

    Public Overrides Sub RefreshColumns()
        ' The group is refreshed here too, so that EnableCustomView reflects its stored state.
        If Me.ContactGroup IsNot Nothing AndAlso Me.bllGroups.Exists(Me.ContactGroup.Id) Then
            Me.ContactGroup = Me.bllGroups.GetGroup(Me.ContactGroup.Id)
        End If

        If Me.ContactGroup IsNot Nothing AndAlso Me.ContactGroup.EnableCustomView Then
            ' If the group was deleted, this returns whatever GetGroup gives for a missing id; a
            ' Nothing result falls back to the default contact columns.
            Me.ContactGroup = Me.bllGroups.GetGroup(Me.ContactGroup.Id)

            If Me.ContactGroup IsNot Nothing Then
                Me.Columns(Me.GetColumnsFromGroup(Me.ContactGroup))
            Else
                Me.Columns(ColumnSettings.ContactDefaults)
            End If
        Else
            ' The no-group case also lands here, so a call on a custom list replaces its columns
            ' with the defaults.
            Me.Columns(ColumnSettings.ContactDefaults)
        End If

        MyBase.RefreshColumns()
    End Sub

    Public Overrides Sub OnEntityPanelPoolChanged()
        MyBase.OnEntityPanelPoolChanged()

        ' Keeps the views menu pointed at the same pool as this panel, so the views it creates or
        ' targets live there.
        Me.CmsContactViews.EntityPanelPool = Me.EntityPanelPool
    End Sub
#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Saves every contact handed to the menu when it opened, which is the selection, whether or
    ''' not its categories changed.
    ''' </summary>
    Private Sub SaveChangedCatagories(ByVal sender As Object, ByVal e As EventArgs) Handles CmsContactCategories.DropDownClosed
        Dim bllContacts As New ContactManager
        For Each ent As Contact In CmsContactCategories.Entities
            bllContacts.Save(ent)
        Next
    End Sub

    Private Sub SaveChangedTags(ByVal sender As Object, ByVal e As EventArgs) Handles CmsContactTags.DropDownClosed
        Dim bllContacts As New ContactManager
        For Each ent As Contact In CmsContactTags.Entities
            bllContacts.Save(ent)
        Next
    End Sub

    Private Sub LstContacts_EntityBaseDoubleClicked(ByVal sender As Object, ByVal e As CellMouseObjectEventArgs(Of Domain.Entities.Contact)) Handles LstContacts.EntityDoubleClicked
        Dim frm As FrmContact = Me.EntityFormPool.NewEntityBaseForm(e.Object)
        ' A save in the opened form refreshes every visible panel through the pool, not only this
        ' one.
        AddHandler frm.EntitySaved, AddressOf Me.EntityPanelPool.RefreshEntitiesVisiblePanels
        frm.Show()
    End Sub

    Private Sub LstContacts_EntityBaseClicked(ByVal sender As Object, ByVal e As CellMouseObjectEventArgs(Of Domain.Entities.Contact)) Handles LstContacts.EntityClicked
        Me.OnEntityClicked(e.Object)
    End Sub

    Private Sub ContextMenuViewsContacts_AddExistingClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmsContactViews.AddExistingClicked
        Dim selected = Me.LstContacts.GetSelectedEntities()
        ' The target panel travels in the clicked menu item's Tag; DirectCast throws if the Tag
        ' holds anything else.
        Dim panel As PanContactList = DirectCast(DirectCast(sender, ToolStripMenuItem).Tag, PanContactList)
        panel.Entities.AddRange(selected)
        panel.RefreshEntities()
        panel.BringToFront()
    End Sub

    Private Sub CmsContactMultipleNewView_Click(sender As Object, e As BLL.Events.CreateViewEventArgs) Handles CmsContactViews.AddNewViewClicked
        Dim selected = Me.LstContacts.GetSelectedEntities()
        ' The new view gets the selected contacts with this panel's current columns; the pool may
        ' return Nothing, which is skipped.
        Dim panel As PanBase = Me.EntityPanelPool.NewEntityList(selected, Me.Columns, e.DisplayString)
        If panel IsNot Nothing Then
            panel.RefreshEntities()
            panel.BringToFront()
        End If
    End Sub

    Private Sub CmsContactRemoveFromView_Click(sender As Object, e As EventArgs) Handles CmsContactRemoveFromView.Click
        Dim selected = Me.LstContacts.GetSelectedEntities()
        ' This removes contacts only from the in-memory list. The custom-list refresh re-fetches
        ' by the remaining ids, so removed contacts stay gone, for example 5 rows minus 2 selected
        ' reload as 3.
        Me.Entities.RemoveRange(selected)

        Me.RefreshEntities()
    End Sub

    Private Sub CmsContact_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CmsContact.Opening
        Me.CmsContactRemoveFromView.Visible = Me.IsCustomList

        ' Localize and single-email items appear only when exactly one row is selected, fed from
        ' that row's Tag; with zero or several rows, the multiple-email item shows instead.
        Me.CmsContactLocalize.Visible = Me.LstContacts.SelectedItems.Count = 1
        If Me.LstContacts.SelectedItems.Count = 1 Then Me.CmsContactLocalize.Addresses = Me.LstContacts.SelectedItems(0).Tag

        Me.CmsContactEmail.Visible = Me.LstContacts.SelectedItems.Count = 1
        If Me.LstContacts.SelectedItems.Count = 1 Then Me.CmsContactEmail.Emails = Me.LstContacts.SelectedItems(0).Tag
        Me.CmsContactEmailMultiple.Visible = Me.LstContacts.SelectedItems.Count <> 1

        Me.CmsContactPrint.Entities = Me.LstContacts.GetSelectedEntities()

        ' The category and tag menus receive the selection here, and their DropDownClosed handlers
        ' save exactly these contacts.
        Me.CmsContactCategories.Entities = Me.LstContacts.GetSelectedEntities()
        Me.CmsContactTags.Entities = Me.LstContacts.GetSelectedEntities()
    End Sub

    Private Sub CmsContactOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmsContactOpen.Click
        Dim toOpen = Me.LstContacts.GetSelectedEntities
        For Each ent As EntityBase In toOpen
            Me.EntityFormPool.NewEntityBaseForm(ent).Show()
        Next
    End Sub

    Private Sub CmsContactExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmsContactExport.Click
        Dim selected = Me.LstContacts.GetSelectedEntities
        Dim exp As New ExportController(Of Contact)(selected)
        exp.ShowExportDialog()
    End Sub

    Private Sub CmsContactDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmsContactDelete.Click
        Me.DeleteSelectedEntities()
    End Sub

    Private Sub CmsContactEmailMultipleMassMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmsContactEmailMultipleMassMail.Click
        Dim frm As New FrmBulkMail With {.Emails = Me.LstContacts.GetSelectedEntities}
        frm.ShowDialog()
    End Sub

    Private Sub CmsContactTagsQuickAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New FrmQuickAddTag With {.Entities = Me.LstContacts.GetSelectedEntities}
        frm.ShowDialog()
    End Sub
#End Region

#Region "Toolstrip"
    Private Sub EmailEntityList()
        ' Toolbar actions use GetSelectedEntitiesOrAll, unlike the context-menu versions, which
        ' take the selection only.
        Dim frm As New FrmBulkMail With {.Emails = Me.LstContacts.GetSelectedEntitiesOrAll}
        frm.ShowDialog()
    End Sub

    Private Sub ExportEntityList()
        Dim exp As New ExportController(Of Contact)(Me.LstContacts.GetSelectedEntitiesOrAll)
        exp.ShowExportDialog()
    End Sub
#End Region
End Class
End Namespace
