' Shows a list of companies in a panel, either the members of a CompanyGroup or a custom list
' built from given companies. The parameterless constructor wires the base panel to LstCompanies,
' and the other two constructors pick the mode. Refreshing happens in three steps: RefreshColumns
' chooses the columns, RefreshEntitiesBackground swaps the entity source, and LoadColumns and
' LoadEntities push both into LstCompanies. Context menus get the current selection when they
' open, and the category and tag menus save those same companies when their drop-down closes.
Imports System.Linq
Imports System.ComponentModel
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Interfaces
Imports MelraLin.BLL.Managers
Imports MelraLin.UI.Forms.Dialogs
Imports MelraLin.UI.Forms.Entities
Imports MelraLin.UI.Printing
Imports MelraLin.UI.Export
Imports MelraLin.UI.Components.Controls.ContextMenus
Imports MelraLin.UI.Controls.ContextMenus
Imports MelraLin.UI.Components.Events

Namespace Panels.Entities
Partial Public Class PanCompanyList

    ''' <summary>
    ''' Nothing for custom lists and search results. When set, the refresh methods re-read it by Id,
    ''' so edits to the group's name, criteria or view settings show up on the next refresh.
    ''' </summary>
    Private CompanyGroup As CompanyGroup
    Private bllCompanies As New CompanyManager
    Private bllGroups As New GroupManager

#Region "Constructors"

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        EntityBll = New CompanyManager
        EntityList = LstCompanies
        Icon = System.Drawing.Icon.FromHandle(Global.MelraLin.UI.My.Resources.BitmapResource.buildings.GetHicon())

    End Sub
    Public Sub New(ByVal group As CompanyGroup)
        Me.New()

        ' The group must be set before RefreshColumns and RefreshEntities run, because both branch
        ' on it.
        CompanyGroup = group
        RefreshColumns()
        RefreshEntities()

    End Sub
    Public Sub New(ByVal ents As IEnumerable(Of Company), ByVal clns As IColumnable, ByVal displayString As String)
        Me.New()

        ' Read by CmsCompany_Opening to show the "remove from view" item only on custom lists.
        IsCustomList = True
        ' Replaces the icon set by Me.New(), so custom lists look different from group lists.
        Icon = System.Drawing.Icon.FromHandle(Global.MelraLin.UI.My.Resources.BitmapResource.buildings_shortcut.GetHicon())

        Dim companyManager As New CompanyManager
        ' Only the ids of the passed companies are kept, and the companies are fetched again
        ' through the manager. The panel therefore holds freshly loaded objects, not the caller's
        ' instances.
        Entities(Function() companyManager.GetCompaniesByIds(ents.ToIdList))
        Columns(clns)
        Text = displayString

    End Sub

#End Region

#Region "Overrides"

    Public Overrides Sub InitializeToolbarButtons()
        MyBase.InitializeToolbarButtons()

        ' The provider is a lambda, so the selection is read when printing happens, not when the
        ' toolbar is built.
        ToolStripItemsOverrides.Add("EntityListPrint", New ToolStripDropCompanyPrintingButton() With {.Text = Nothing, .EntityProvider = Function() LstCompanies.GetSelectedEntitiesOrAll})
        ToolStripItemsOverrides.Add("EntityListMassMail", New Windows.Forms.ToolStripButton(Nothing, My.Resources.BitmapResource.emails_recursive,
            Sub()
                Dim email As New FrmBulkMail() With {.Emails = LstCompanies.GetSelectedEntitiesOrAll()}
                email.ShowDialog()
            End Sub))
        ToolStripItemsOverrides.Add("EntityListExport", New Windows.Forms.ToolStripButton(Nothing, My.Resources.BitmapResource.page_go,
            Sub()
                Call New ExportController(Of Company)(LstCompanies.GetSelectedEntitiesOrAll()).ShowExportDialog()
            End Sub))

    End Sub
    Public Overrides Sub LoadColumns()
        ' Rows are cleared before the columns, so no row is left with a cell layout for columns
        ' that no longer exist.
        LstCompanies.TableModel.Rows.Clear()
        LstCompanies.ClearColumns()
        ' The image column always comes first, ahead of the configured or group columns.
        LstCompanies.AddColumn(EntityColumns.General_Image)
        LstCompanies.AddColumn(Columns)
        LstCompanies.LoadColumns()

    End Sub
    Public Overrides Sub LoadEntities()
        LstCompanies.Entities = Entities()
        LstCompanies.LoadEntities()

        If CompanyGroup IsNot Nothing Then
            ' Only group lists pass their criteria on; custom lists never call IsTimeDependant.
            IsTimeDependant(CompanyGroup.Critiria)
        End If
    End Sub
    Public Overrides Sub RefreshEntitiesBackground(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        ' If the group still exists, it is reloaded and the fresh copy is used for the query. The
        ' name goes into e.Result, which BackgroundWorker hands to the completion handler.
        If CompanyGroup IsNot Nothing AndAlso bllGroups.Exists(CompanyGroup.Id) Then
            CompanyGroup = bllGroups.GetGroup(CompanyGroup.Id)
            Entities(Function() bllCompanies.GetCompaniesByGroup(CompanyGroup))
            e.Result = CompanyGroup.Name
        ElseIf CompanyGroup IsNot Nothing Then
            Entities(Function() bllCompanies.GetCompaniesByGroup(CompanyGroup))
            e.Result = CompanyGroup.Name
        Else
            ' Custom views and search results are re-fetched by their current ids, so changed
            ' companies show their new data and deleted ones drop out. The full list is a group.
            Entities(Function() bllCompanies.GetCompaniesByIds(Entities.ToIdList))
        End If
    End Sub
    Public Overrides Sub RefreshColumns()
        ' The group is refreshed first, so a view setting changed elsewhere is seen by the
        ' EnableCustomView test below.
        If CompanyGroup IsNot Nothing AndAlso bllGroups.Exists(CompanyGroup.Id) Then
            CompanyGroup = bllGroups.GetGroup(CompanyGroup.Id)
        End If

        If CompanyGroup IsNot Nothing AndAlso CompanyGroup.EnableCustomView Then
            ' GetGroup can return Nothing here, for example if the group was deleted in the
            ' meantime, so the result is checked before it is used.
            CompanyGroup = bllGroups.GetGroup(CompanyGroup.Id)

            If CompanyGroup IsNot Nothing Then
                Columns(GetColumnsFromGroup(CompanyGroup))
            Else
                Columns(BLL.Settings.ColumnSettings.CompanyDefaults)
            End If
        Else
            Columns(BLL.Settings.ColumnSettings.CompanyDefaults)
        End If

        ' The base is called last, after Columns holds the final column set.
        MyBase.RefreshColumns()
    End Sub

    Public Overrides Sub OnEntityPanelPoolChanged()
        MyBase.OnEntityPanelPoolChanged()

        ' The views menu needs the pool to create new list panels and to find existing ones.
        CmsCompanyViews.EntityPanelPool = EntityPanelPool
    End Sub

    ''' <summary>
    ''' Saves every company that was handed to the menu when it opened, changed or not, with one
    ''' Save call each.
    ''' </summary>
    Private Sub SaveChangedCatagories(ByVal sender As Object, ByVal e As EventArgs) Handles CmsCompanyCategories.DropDownClosed
        Dim bll As New CompanyManager
        For Each comp As Company In CmsCompanyCategories.Entities
            bll.Save(comp)
        Next
    End Sub
    Private Sub SaveChangedTags(ByVal sender As Object, ByVal e As EventArgs) Handles CmsCompanyTags.DropDownClosed
        Dim bll As New CompanyManager
        For Each comp As Company In CmsCompanyTags.Entities
            bll.Save(comp)
        Next
    End Sub

#End Region

#Region "Events"

    Private Sub LstContacts_EntityBaseDoubleClicked(ByVal sender As Object, ByVal e As CellMouseObjectEventArgs(Of Company)) Handles LstCompanies.EntityDoubleClicked
        Dim con As FrmCompany = EntityFormPool.NewEntityBaseForm(e.Object)
        ' Any save from the form refreshes all visible panels, including this one.
        AddHandler con.EntitySaved, AddressOf EntityPanelPool.RefreshEntitiesVisiblePanels
        con.Show()
    End Sub
    Private Sub LstContacts_EntityBaseClicked(ByVal sender As Object, ByVal e As CellMouseObjectEventArgs(Of Company)) Handles LstCompanies.EntityClicked
        OnEntityClicked(e.Object)
    End Sub

#Region "Context Menu Strips"

    Private Sub CmsCompany_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles CmsCompany.Opening
        ' With one row selected, that row's Tag is given to the localize and email items. With
        ' zero or several rows, only the multiple-email item shows, because Count <> 1 is true in
        ' both cases.
        CmsCompanyRemoveFromView.Visible = IsCustomList

        CmsCompanyLocalize.Visible = LstCompanies.SelectedItems.Count = 1
        If LstCompanies.SelectedItems.Count = 1 Then CmsCompanyLocalize.Addresses = LstCompanies.SelectedItems(0).Tag

        CmsCompanyEmail.Visible = LstCompanies.SelectedItems.Count = 1
        If LstCompanies.SelectedItems.Count = 1 Then CmsCompanyEmail.Emails = LstCompanies.SelectedItems(0).Tag

        CmsCompanyEmailMultiple.Visible = LstCompanies.SelectedItems.Count <> 1

        CmsCompanyPrint.Entities = LstCompanies.GetSelectedEntities()

        ' These assignments set the exact companies that SaveChangedCatagories and SaveChangedTags
        ' later save.
        CmsCompanyCategories.Entities = LstCompanies.GetSelectedEntities()
        CmsCompanyTags.Entities = LstCompanies.GetSelectedEntities()
    End Sub
    Private Sub CmsCompanyOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmsCompanyOpen.Click
        Dim selectedCompanies As IEnumerable(Of Company) = LstCompanies.GetSelectedEntities()

        ' Each selected company gets its own form from the pool.
        For Each company As EntityBase In selectedCompanies
            EntityFormPool.NewEntityBaseForm(company).Show()
        Next
    End Sub

    Private Sub CmsCompanyExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmsCompanyExport.Click
        Call New ExportController(Of Company)(LstCompanies.GetSelectedEntities).ShowExportDialog()
    End Sub
    Private Sub CmsCompanyDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmsCompanyDelete.Click
        DeleteSelectedEntities()
    End Sub

    Private Sub CmsCompanyViews_AddNewViewClicked(ByVal sender As Object, ByVal e As BLL.Events.CreateViewEventArgs) Handles CmsCompanyViews.AddNewViewClicked
        Dim comps As IEnumerable(Of Company) = LstCompanies.GetSelectedEntities()

        ' The new panel starts from the selected companies and this panel's current columns. It
        ' can be Nothing, which the check below handles.
        Dim pnl As PanBase = EntityPanelPool.NewEntityList(Of Company)(comps, Columns, e.DisplayString)
        If pnl IsNot Nothing Then
            pnl.RefreshEntities()
            pnl.BringToFront()
        End If
    End Sub
    Private Sub CmsCompanyViews_AddExistingClicked(ByVal sender As Object, ByVal e As EventArgs) Handles CmsCompanyViews.AddExistingClicked
        Dim comps As IEnumerable(Of Company) = LstCompanies.GetSelectedEntities()
        ' The clicked item's Tag must hold the target PanCompanyList, otherwise CType throws.
        Dim pnl As PanCompanyList = CType(CType(sender, ToolStripMenuItem).Tag, PanCompanyList)

        ' The selection is appended to the target panel's list, and that panel then refreshes and
        ' comes to the front.
        pnl.Entities().AddRange(comps)
        pnl.RefreshEntities()
        pnl.BringToFront()
    End Sub
    Private Sub CmsCompanyRemoveFromView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmsCompanyRemoveFromView.Click
        Dim cons As IEnumerable(Of Company) = LstCompanies.GetSelectedEntities()

        ' Removes the companies from this view's list only; nothing is deleted. Because a custom
        ' list has no group, the refresh that follows re-fetches the remaining ids.
        Entities().RemoveRange(cons)
        Me.RefreshEntities()
    End Sub

    Private Sub CmsCompanyEmailMultipleMassMail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmsCompanyEmailMultipleMassMail.Click
        Dim email As New FrmBulkMail()
        email.Emails = LstCompanies.GetSelectedEntities()
        email.ShowDialog()
    End Sub
    ''' <summary>
    ''' Opens the quick-add tag dialog modally for the selected companies.
    ''' </summary>
    Private Sub CmsCompanyTagsQuickAdd_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tag As New FrmQuickAddTag()
        tag.Entities = LstCompanies.GetSelectedEntities()
        tag.ShowDialog()
    End Sub

#End Region

#End Region

End Class
End Namespace
