Imports MelraLin.BLL.Events
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Components.Controls.ExtendedBasis

Namespace Controls.TreeView
''' <summary>
''' The tree of the address book's directories and groups (node Tag: the Group, image: its icon).
''' A click on a group raises GroupNodeClick; a right click on a group shows GroupContextMenuStrip.
''' The expanded groups are kept in the book's tree settings.
''' </summary>
Public Class GroupTree
    Inherits TreeviewEx

    Public Event GroupNodeClick(ByVal sender As Object, ByVal e As GroupEventArgs)

    Private ReadOnly _groupManager As New GroupManager()

    ''' <summary>
    ''' Shown on a right click on a group node.
    ''' </summary>
    Public Property GroupContextMenuStrip As ContextMenuStrip

    ''' <summary>
    ''' Loads the book's icons, keyed by their Id, for the group nodes.
    ''' </summary>
    Public Sub LoadIcons()
        If ImageList Is Nothing Then ImageList = New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(16, 16)}
        ImageList.Images.Clear()
        For Each ico As MelraLin.Domain.Entities.Icon In New IconManager().GetIconList()
            If ico.Icon IsNot Nothing Then ImageList.Images.Add(ico.Id.ToString(), ico.Icon)
        Next
    End Sub

    ''' <summary>
    ''' Loads the root groups and, below them, all their children.
    ''' </summary>
    Public Sub LoadTree()
        BeginUpdate()
        Nodes.Clear()
        AddNodes(Nodes, _groupManager.GetGroupsByRoot())
        EndUpdate()
    End Sub

    ''' <summary>
    ''' Reloads the children of a node; Nothing (a root) reloads the whole tree.
    ''' </summary>
    Public Sub LoadNodeChilds(ByVal node As TreeNode)
        If node Is Nothing Then
            LoadTree()
            Return
        End If
        node.Nodes.Clear()
        AddNodes(node.Nodes, _groupManager.GetGroupsByParent(CType(node.Tag, Group)))
    End Sub

    Private Sub AddNodes(ByVal target As TreeNodeCollection, ByVal groups As IEnumerable(Of Group))
        For Each grp As Group In groups
            Dim node As New TreeNode()
            SetNode(node, grp)
            target.Add(node)
            AddNodes(node.Nodes, _groupManager.GetGroupsByParent(grp))
        Next
    End Sub

    Private Shared Sub SetNode(ByVal node As TreeNode, ByVal grp As Group)
        node.Tag = grp
        node.Text = grp.Name
        node.ImageKey = grp.IconId.ToString()
        node.SelectedImageKey = node.ImageKey
    End Sub

    ''' <summary>
    ''' Reads the node's group again and shows its name and icon.
    ''' </summary>
    Public Sub RefreshNode(ByVal node As TreeNode)
        Dim grp As Group = _groupManager.GetGroup(CType(node.Tag, Group).Id)
        If grp IsNot Nothing Then SetNode(node, grp)
    End Sub

    ''' <summary>
    ''' The loaded node of a group, or Nothing.
    ''' </summary>
    Public Function GetGroupIfVisible(ByVal ent As EntityBase) As TreeNode
        Return AllNodes(Nodes).FirstOrDefault(Function(n) ent IsNot Nothing AndAlso ent.Equals(n.Tag))
    End Function

    Private Shared Function AllNodes(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Dim result As New List(Of TreeNode)
        For Each node As TreeNode In nodes
            result.Add(node)
            result.AddRange(AllNodes(node.Nodes))
        Next
        Return result
    End Function

    Public Sub SaveTreeExpandState()
        MelraLin.BLL.Settings.TreeSettings.SaveSettings(GetExpandedNodes().Select(Function(n) CType(n.Tag, Group)))
    End Sub

    ''' <summary>
    ''' Expands the groups that were expanded when the state was saved.
    ''' </summary>
    Public Sub LoadTreeExpandState()
        Dim ids As New HashSet(Of Integer)(MelraLin.BLL.Settings.TreeSettings.GetSettings())
        Dim expanded As Boolean
        Do
            expanded = False
            For Each node As TreeNode In ListAll()
                If Not node.IsExpanded AndAlso ids.Contains(CType(node.Tag, Group).Id) Then
                    node.Expand()
                    expanded = True
                End If
            Next
        Loop While expanded
    End Sub

    Protected Overrides Sub OnNodeMouseClick(ByVal e As TreeNodeMouseClickEventArgs)
        MyBase.OnNodeMouseClick(e)
        Dim grp As Group = TryCast(e.Node.Tag, Group)
        If grp Is Nothing Then Return
        If e.Button = MouseButtons.Left Then
            RaiseEvent GroupNodeClick(Me, New GroupEventArgs(grp))
        ElseIf e.Button = MouseButtons.Right AndAlso GroupContextMenuStrip IsNot Nothing Then
            SelectedNode = e.Node
            GroupContextMenuStrip.Show(Me, e.Location)
        End If
    End Sub

End Class
End Namespace
