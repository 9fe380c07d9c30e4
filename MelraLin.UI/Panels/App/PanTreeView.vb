' Hosts the group tree: a docked panel whose tree control lists directories, contact groups and
' company groups, and whose context menus add, rename, delete, move, open, export, print and mail
' them. Selecting a node records its group and its node in two fields, and most menu handlers act
' on that pair. Changes go through GroupManager and are followed by reloading the affected branch
' or the whole tree. Drag and drop uses the tree's selection as the drop target: DragOver moves
' the selection onto each valid hovered folder, and DragDrop reads it back.
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Forms.Entities
Imports MelraLin.UI.Components

Namespace Panels.App
Public Class PanTreeView

#Region "Fields"

    ''' <summary>
    ''' Group of the last selected node whose Tag is a Group. It is set only in AfterSelect,
    ''' together with selectedNode, and stays Nothing until the first such selection.
    ''' </summary>
    Private selectedGroup As Group
    ''' <summary>
    ''' Node holding selectedGroup. AddGroup uses it as the parent for new child groups, and
    ''' DeleteGroup uses its Parent to refresh and reselect after a delete.
    ''' </summary>
    Private selectedNode As TreeNode

#End Region

#Region "Ctor"

    ''' <summary>
    ''' Both pools are handed to the base constructor. The form pool later opens group forms, and
    ''' the list pool finds the entity list panel for a group.
    ''' </summary>
    Public Sub New(ByRef frmPool As EntityFormManager, ByVal panelPool As Panels.Entities.EntityListManager)
        MyBase.New(frmPool, panelPool)
        InitializeComponent()

        ' The panel icon is built from the handle of the bitmap resource's icon.
        Me.Icon = Icon.FromHandle(My.Resources.BitmapResource.book.GetHicon)

        Me.SpcTreeview.SplitterDistance = 250

        ' Right-clicking a group node shows CmsTreeview, whose Opening handlers tailor its items
        ' to selectedGroup.
        TreGroups.GroupContextMenuStrip = Me.CmsTreeview

    End Sub

#End Region

#Region "Public methods"

    ''' <summary>
    ''' Icons are loaded before the nodes are built, and the saved expand state is applied once the
    ''' nodes exist.
    ''' </summary>
    Public Sub InitializeTreeView()

        ' Load custom icons
        TreGroups.LoadIcons()
        TreGroups.LoadTree()
        TreGroups.LoadTreeExpandState()

    End Sub

    ''' <summary>
    ''' Asks for a name, links the new group to parentNode's group (or to the root when parentNode
    ''' is Nothing), saves it, refreshes the tree and opens the group's form. For example, a parent
    ''' node tagged with group Id 7 gives the new group ParentId 7.
    ''' </summary>
    Public Sub AddGroup(ByVal newGroup As Group, ByVal parentNode As TreeNode)

        ' Groups from the group browser may already carry a name, which then becomes the suggested
        ' name. Groups built with New have none and get the localized default.
        Dim defaultName As String
        If newGroup.Name Is Nothing Then
            defaultName = My.Resources.CommonLanguage.AddNewGroupDefaultName
        Else
            defaultName = newGroup.Name
        End If
        ' Get the new group name
        Dim groupName As String = InputBox(My.Resources.CommonLanguage.AddNewGroupPrompt, _
                                           My.Resources.CommonLanguage.AddNewGroupTitle, _
                                           defaultName)

        Dim group As Group = Nothing

        Dim groupManager As New GroupManager()

        If parentNode IsNot Nothing Then
            group = CType(parentNode.Tag, Group)
        End If

        ' InputBox returns an empty string when cancelled, so a cancel or a blank name saves
        ' nothing and opens no form.
        If Not String.IsNullOrEmpty(groupName) Then

            newGroup.Name = groupName

            ' Assign a default icon if no icon has been choosen
            If newGroup.IconId = 0 Then groupManager.SetDefaultIcon(newGroup)

            If group IsNot Nothing Then

                newGroup.ParentId = group.Id

            Else
                newGroup.ParentId = 0
            End If

            ' ParentId and the default icon are set before saving, so the stored row already has
            ' its final place in the tree.
            groupManager.Save(newGroup)

            ' Only the parent's branch is reloaded for a child group. A root group needs the whole
            ' tree reloaded to appear.
            If group IsNot Nothing Then
                TreGroups.LoadNodeChilds(parentNode)
            Else
                TreGroups.LoadTree()
            End If

            With EntityFormPool.NewEntityBaseForm(newGroup)

                ' Closing the group form reloads the parent's children, so edits made in the form
                ' show in the tree.
                AddHandler .FormClosing, Sub() TreGroups.LoadNodeChilds(parentNode)
                .Show()

            End With

        End If

    End Sub

    ''' <summary>
    ''' Deletes only groups without children, after a Yes/No confirmation that names the group. It
    ''' then reloads the parent branch of selectedNode and selects that parent, so it expects
    ''' selectedNode to be the node of ent.
    ''' </summary>
    Public Sub DeleteGroup(ByVal ent As MelraLin.Domain.Entities.Group)
        Dim msgResult As MsgBoxResult
        Dim grouManager As MelraLin.BLL.Managers.GroupManager

        If ent.HasChilds Then
            MessageBox.Show(My.Resources.CommonLanguage.DeleteGroupHasChilds, My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        msgResult = MessageBox.Show(String.Format(My.Resources.CommonLanguage.DeleteGroupConfirmation, ent.Name), My.Resources.CommonLanguage.MessageBoxWarning, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

        If msgResult = Windows.Forms.DialogResult.Yes Then
            grouManager = New MelraLin.BLL.Managers.GroupManager
            grouManager.Delete(ent.Id)
            TreGroups.LoadNodeChilds(selectedNode.Parent)
            Me.TreGroups.SelectedNode = selectedNode.Parent
        End If
    End Sub

    ''' <summary>
    ''' Saves the current expand state so that LoadTreeExpandState can restore it later.
    ''' </summary>
    Public Sub SaveSettings()
        ' Save  the treeview expand state
        TreGroups.SaveTreeExpandState()

    End Sub

    Public Sub Clear()

        Me.TreGroups.Nodes.Clear()

    End Sub

    ''' <summary>
    ''' The expand state is saved first, so rebuilding the tree with fresh icons reopens the same
    ''' folders.
    ''' </summary>
    Public Sub ReloadIcons()

        Me.SaveSettings()
        Me.InitializeTreeView()

    End Sub

#End Region

#Region "Private"

    ''' <summary>
    ''' Runs when the group menu opens. Export and bulk mail are shown only for entity groups. Each
    ''' print item is filled with a fresh query of the group's contacts or companies and shown only
    ''' for the matching group type.
    ''' </summary>
    Private Sub DropDownOpeningAddEntityButtons() Handles CmsTreeview.Opening

        Dim groupEnt As Boolean = (TypeOf (selectedGroup) Is EntityGroup)

        Me.CmsTreeviewSep3.Visible = groupEnt

        Me.CmsTreeviewExport.Visible = groupEnt
        Me.CmsTreeviewEmailMultiple.Visible = groupEnt

        Me.CmsTreeviewPrintContacts.Visible = False
        Me.CmsTreeviewPrintCompanies.Visible = False

        If TypeOf (selectedGroup) Is ContactGroup Then

            Dim contactManager As New ContactManager
            CmsTreeviewPrintContacts.Entities = contactManager.GetContactsByGroup(CType(selectedGroup, ContactGroup))
            CmsTreeviewPrintContacts.Visible = True

        ElseIf TypeOf (selectedGroup) Is CompanyGroup Then

            Dim companyManager As New CompanyManager
            CmsTreeviewPrintCompanies.Entities = companyManager.GetCompaniesByGroup(CType(selectedGroup, CompanyGroup))
            CmsTreeviewPrintCompanies.Visible = True

        End If

    End Sub

#Region "Drag & Drop"

    ''' <summary>
    ''' A drop re-parents the dragged node under the node that DragOver last selected through
    ''' IsValidDropTarget. The dragged group's ParentId is updated in the view and then saved.
    ''' </summary>
    Private Sub TreGroups_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreGroups.DragDrop

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then

            Dim treeView As System.Windows.Forms.TreeView
            Dim nodeDragged As TreeNode
            Dim nodeTarget As TreeNode
            Dim groupManager As GroupManager
            Dim group As Group

            treeView = CType(sender, System.Windows.Forms.TreeView)

            nodeDragged = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), System.Windows.Forms.TreeNode)
            ' The target is the current selection, not the drop point. IsValidDropTarget, called
            ' during DragOver, has already moved the selection onto the hovered folder.
            nodeTarget = treeView.SelectedNode

            group = CType(nodeDragged.Tag, Group)

            If IsValidDropTarget(nodeTarget, nodeDragged) Then

                ' The node is detached before being added under its new parent, because a TreeNode
                ' can belong to only one parent collection.
                nodeDragged.Remove()

                If nodeTarget Is Nothing Then ' Add root directory
                    treeView.Nodes.Add(nodeDragged)
                    group.ParentId = 0
                Else
                    nodeTarget.Nodes.Add(nodeDragged)
                    group.ParentId = CType(nodeTarget.Tag, Group).Id
                End If

                groupManager = New GroupManager
                ' Moving the node only changes the view. The new ParentId is persisted here, and 0
                ' marks a root group as in AddGroup. It goes on the book's copy, as in a rename.
                Dim stored As Group = groupManager.GetGroup(group.Id)
                stored.ParentId = group.ParentId
                groupManager.Save(stored)

                ' Make the dropped node be visible and selected
                nodeDragged.EnsureVisible()
                treeView.SelectedNode = nodeDragged

            End If

        End If

    End Sub

    ''' <summary>
    ''' Only dragged tree nodes are accepted, and only as moves. Other data shows the no-drop
    ''' cursor.
    ''' </summary>
    Private Sub TreGroups_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreGroups.DragEnter

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = Windows.Forms.DragDropEffects.Move
        Else
            e.Effect = Windows.Forms.DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' The cursor is updated as the mouse moves. Screen coordinates from the event are converted to
    ''' the tree's client space before the node under the pointer is looked up.
    ''' </summary>
    Private Sub TreGroups_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreGroups.DragOver

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then

            Dim nodeDragged As TreeNode
            Dim nodeTarget As TreeNode
            Dim localPosition As Point

            nodeDragged = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), System.Windows.Forms.TreeNode)
            localPosition = CType(sender, System.Windows.Forms.TreeView).PointToClient(New Point(e.X, e.Y))

            nodeTarget = TreGroups.GetNodeAt(localPosition)

            If IsValidDropTarget(nodeTarget, nodeDragged) Then
                e.Effect = Windows.Forms.DragDropEffects.Move
            Else
                e.Effect = Windows.Forms.DragDropEffects.None
            End If

        End If

    End Sub

    ''' <summary>
    ''' A target is valid only when it exists, holds a Directory, and is neither the dragged node
    ''' nor one of its descendants. For example, dragging A onto its grandchild C walks C, B, A,
    ''' finds A and refuses, which keeps a folder from being moved inside itself.
    ''' </summary>
    Private Function IsValidDropTarget(ByVal targetNode As System.Windows.Forms.TreeNode, ByVal dropNode As TreeNode) As Boolean

        If targetNode Is Nothing Then Return False

        If Not TypeOf (CType(targetNode.Tag, Group)) Is Directory Then Return False

        ' This selection is a side effect that DragDrop depends on. It also fires AfterSelect,
        ' which updates selectedGroup and selectedNode.
        TreGroups.SelectedNode = targetNode

        While targetNode IsNot Nothing

            If targetNode Is dropNode Then
                Return False
            End If

            targetNode = targetNode.Parent

        End While

        Return True

    End Function

    ''' <summary>
    ''' Starting a drag hands the tree item itself to DoDragDrop. The DragEnter, DragOver and
    ''' DragDrop handlers read it back under the TreeNode format.
    ''' </summary>
    Private Sub TreGroups_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreGroups.ItemDrag

        DoDragDrop(e.Item, System.Windows.Forms.DragDropEffects.Move)

    End Sub

#End Region

    Public Overrides Sub ReloadPanel()

    End Sub

#Region "MenuStrip Selected Group"

    ''' <summary>
    ''' Nodes whose Tag is not a Group leave the previous selection in the fields.
    ''' </summary>
    Private Sub TreGroups_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreGroups.AfterSelect

        If TypeOf (e.Node.Tag) Is Group Then

            Dim group As Group = CType(e.Node.Tag, Group)
            selectedGroup = group
            selectedNode = e.Node

        End If

    End Sub

    ''' <summary>
    ''' Adding children is offered only under directories. The Open item's caption says "folder" or
    ''' "group" to match the selected type.
    ''' </summary>
    Private Sub CmsTreeview_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmsTreeview.Opening

        Me.CmsTreeviewAddChild.Visible = TypeOf (selectedGroup) Is Directory

        If TypeOf (selectedGroup) Is Directory Then
            Me.CmsTreeviewOpen.Text = My.Resources.CommonLanguage.GroupTreeOpenFolder
        Else
            Me.CmsTreeviewOpen.Text = My.Resources.CommonLanguage.GroupTreeOpenGroup
        End If

    End Sub

    ''' <summary>
    ''' Starts in-place editing. The result is handled in TreGroups_AfterLabelEdit.
    ''' </summary>
    Private Sub CmdTreeviewRename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmsTreeviewRename.Click
        If selectedGroup Is Nothing Then Exit Sub

        Me.TreGroups.SelectedNode.BeginEdit()

    End Sub

    Private Sub TreGroups_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreGroups.AfterLabelEdit
        ' e.Label is Nothing when the edit is cancelled, so cancelled and empty names keep the old
        ' name; otherwise the group's manager saves the new one.
        If String.IsNullOrEmpty(e.Label) Then
            e.CancelEdit = True
        Else
            ' The node's own object gets the new name as well, so its Tag matches the label shown.
            CType(e.Node.Tag, Group).Name = e.Label
            ' The book's copy is saved: the node's was read before any form's edits, and a query
            ' for its members rewrites its rules.
            Dim groups As New GroupManager()
            Dim stored As Group = groups.GetGroup(CType(e.Node.Tag, Group).Id)
            stored.Name = e.Label
            groups.Save(stored)
        End If
    End Sub

    ''' <summary>
    ''' The three Add Child handlers differ only in the type of empty group passed to AddGroup, with
    ''' the selected node as parent.
    ''' </summary>
    Private Sub CmdTreeviewAddChildDirectory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdTreeviewAddChildDirectory.Click
        AddGroup(New Directory, selectedNode)
    End Sub

    Private Sub CmdTreeviewDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmsTreeviewDelete.Click
        DeleteGroup(selectedGroup)
    End Sub

    Private Sub CmdTreeviewAddChildContactGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdTreeviewAddChildContactGroup.Click

        AddGroup(New ContactGroup, selectedNode)

    End Sub

    Private Sub CmdTreeviewAddChildCompanyGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdTreeviewAddChildCompanyGroup.Click

        AddGroup(New CompanyGroup, selectedNode)

    End Sub

#End Region


#Region "EntityBase events"

    ''' <summary>
    ''' Opens the selected group's form. Each save from it refreshes the tree node and, for entity
    ''' groups, reloads the group's list panel.
    ''' </summary>
    Private Sub CmdTreeviewOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmsTreeviewOpen.Click

        Dim group As Group = selectedGroup

        With EntityFormPool.NewEntityBaseForm(group)

            .Show()

            AddHandler .EntitySaved, AddressOf FormGroupEntityBaseSaved

        End With

    End Sub

    Private Sub FormGroupEntityBaseSaved(ByVal sender As Object, ByVal e As EventArgs)

        Dim frmGroupEntityBase As FrmEntity
        Dim treenode As System.Windows.Forms.TreeNode

        frmGroupEntityBase = CType(sender, FrmEntity)

        ' Only a node currently in the tree is refreshed. Collapsed or unloaded branches pick up
        ' the change when they are next loaded.
        treenode = TreGroups.GetGroupIfVisible(frmGroupEntityBase.Entity)

        If treenode IsNot Nothing Then
            TreGroups.RefreshNode(treenode)
        End If

        ' Recargo el EntityListBase con grupos cambiados
        If TypeOf (frmGroupEntityBase.Entity) Is EntityGroup Then
            Dim enPanel As MelraLin.UI.Panels.PanBase
            ' The list panel for the group is fetched from the panel pool and reloaded when one is
            ' returned, so it shows the saved changes.
            enPanel = EntityPanelPool.NewEntityList(frmGroupEntityBase.Entity)

            If enPanel IsNot Nothing Then
                enPanel.ReloadPanel()
            End If
        End If

    End Sub

#End Region

    Private Sub CmsTreeviewGeneralExpandAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmsTreeviewGeneralExpandAll.Click
        TreGroups.ExpandAll()
    End Sub
    Private Sub CmsTreeviewGeneralCollapseAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmsTreeviewGeneralCollapseAll.Click
        TreGroups.CollapseAll()
    End Sub
    ''' <summary>
    ''' Passing Nothing as parent makes AddGroup create a root directory with ParentId 0 and reload
    ''' the whole tree.
    ''' </summary>
    Private Sub CmsTreeviewGeneralAddRoot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmsTreeviewGeneralAddRoot.Click
        AddGroup(New Directory, Nothing)
    End Sub

    ''' <summary>
    ''' A click on a group node brings that group's entity list panel to the front, when the pool
    ''' returns one.
    ''' </summary>
    Private Sub TreGroups_GroupNodeClick(ByVal sender As Object, ByVal e As MelraLin.BLL.Events.GroupEventArgs) Handles TreGroups.GroupNodeClick
        Dim enPanel As MelraLin.UI.Panels.PanBase
        enPanel = Me.EntityPanelPool.NewEntityList(e.Entity)

        If enPanel IsNot Nothing Then enPanel.BringToFront()
    End Sub

    Private Sub TreGroups_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreGroups.NodeMouseDoubleClick
        ' Si el panel esta abierto darle el foco, si no, no lo doy porque quiero que el formulario principal mantenga el foco
        If Me.DockState = WeifenLuo.WinFormsUI.Docking.DockState.DockLeftAutoHide Then Me.DockHandler.GiveUpFocus()
    End Sub

    ''' <summary>
    ''' The browser is modal. Only an OK result adds the chosen group under the selected node, and
    ''' the dialog is disposed whatever the result.
    ''' </summary>
    Private Sub CmdTreeviewAddChildNewItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdTreeviewAddChildNewItem.Click

        Dim groupBrowser As New Forms.Browsers.FrmGroupBrowser
        groupBrowser.ShowDialog()
        If groupBrowser.DialogResult = Windows.Forms.DialogResult.OK Then
            AddGroup(groupBrowser.SelectedGroup, selectedNode)
        End If
        groupBrowser.Dispose()

    End Sub

    ''' <summary>
    ''' Both context menus follow the panel's Enabled state, so a disabled panel cannot raise menu
    ''' actions.
    ''' </summary>
    Private Sub PanTreeView_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        ' Al deshabilitar el combo tengo que deshablitar los menu strips sino quedan activados, ver http://stackoverflow.com/questions/5019199/how-to-force-an-update-of-a-toolstripmenu-after-clicking-it
        Me.CmsTreeview.Enabled = Me.Enabled
        Me.CmsTreeviewGeneral.Enabled = Me.Enabled

    End Sub

    ''' <summary>
    ''' Reads the group from the tree's current selection. Contacts or companies of the group are
    ''' handed to a typed export controller, and other group types do nothing.
    ''' </summary>
    Private Sub CmsTreeviewExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmsTreeviewExport.Click
        Dim group As Group = CType(Me.TreGroups.SelectedNode.Tag, Group)

        If TypeOf (group) Is ContactGroup Then
            Dim contactManager As New ContactManager
            Dim export As New Export.ExportController(Of Contact)(contactManager.GetContactsByGroup(CType(group, ContactGroup)))
            export.ShowExportDialog()
        ElseIf TypeOf (group) Is CompanyGroup Then
            Dim companyManager As New CompanyManager
            Dim export As New Export.ExportController(Of Company)(companyManager.GetCompaniesByGroup(CType(group, CompanyGroup)))
            export.ShowExportDialog()
        End If
    End Sub

    ''' <summary>
    ''' The bulk-mail dialog gets the group's contacts or companies as its Emails. It is shown
    ''' modally and disposed once it closes.
    ''' </summary>
    Private Sub CmsTreeviewEmailMultipleMassMail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmsTreeviewEmailMultipleMassMail.Click
        Dim group As Group = CType(Me.TreGroups.SelectedNode.Tag, Group)
        Dim mailDialog As New Forms.Dialogs.FrmBulkMail()

        If TypeOf (group) Is ContactGroup Then
            Dim contactManager As New ContactManager
            mailDialog.Emails = contactManager.GetContactsByGroup(CType(group, ContactGroup))
        ElseIf TypeOf (group) Is CompanyGroup Then
            Dim companyManager As New CompanyManager
            mailDialog.Emails = companyManager.GetCompaniesByGroup(CType(group, CompanyGroup))
        End If

        mailDialog.ShowDialog()
        mailDialog.Dispose()

    End Sub

#End Region

End Class
End Namespace
