' Shows a dialog that lets the user pick one BrowseItem, with a category tree beside a grouped
' ListView. On load, LoadCategories builds one tree node and one ListView group for each distinct
' category in BrowsableItems, and then LoadItems fills the list. Picking a tree node reloads the
' list with all items or with one category's items. Picking a list entry calls PreviewItem, which
' records SelectedItem and shows the item's text. OK or a double-click closes the dialog with OK
' only once an item has been previewed.
Imports System.ComponentModel

Public Class FrmBaseBrowser
    Inherits Form

#Region "Consts"
    ''' <summary>
    ''' Indexes into ImgTreeview that match the order in which LoadCategories adds images: the root
    ''' image first, then the node image.
    ''' </summary>
    Const CATEGORIES_ROOT_IMAGE_INDEX As Integer = 0
    Const CATEGORIES_NODE_IMAGE_INDEX As Integer = 1
    ''' <summary>
    ''' Index of DefaultItemImage, which LoadItems adds first to both item image lists before it
    ''' adds any item picture.
    ''' </summary>
    Const ITEMS_DEFAULT_IMAGE_INDEX As Integer = 0
#End Region

    ''' <summary>
    ''' Declaration of a BrowseItem Class. Can be inherited.
    ''' </summary>
    Public Class BrowseItem
        Private _Name As String
        Private _Category As String
        Private _Description As String
        Private _Image As Image
        Private _Tag As Object

        ''' <summary>
        ''' Initializes a new instance of BrowseItem
        ''' </summary>
        Sub New()

        End Sub

        ''' <summary>
        ''' Initializes a new instance of BrowseItem
        ''' </summary>
        Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Sub New(ByVal name As String, ByVal Description As String)
            Me.Name = name
            Me.Description = Description
        End Sub

        Sub New(ByVal name As String, ByVal Description As String, ByVal category As String)
            Me.Name = name
            Me.Description = Description
            Me.Category = category
        End Sub

        ''' <summary>
        ''' Gets or Sets the Item's Name
        ''' </summary>
        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Category of the Item
        ''' </summary>
        Public Property Category() As String
            Get
                Return _Category
            End Get
            Set(ByVal value As String)
                _Category = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Item's Description
        ''' </summary>
        Public Property Description() As String
            Get
                Return _Description
            End Get
            Set(ByVal value As String)
                _Description = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Item's Picture
        ''' </summary>
        Public Property Image() As Image
            Get
                Return _Image
            End Get
            Set(ByVal value As Image)
                _Image = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the tag of the Item
        ''' </summary>
        Public Property Tag() As Object
            Get
                Return _Tag
            End Get
            Set(ByVal value As Object)
                _Tag = value
            End Set
        End Property
    End Class

    Public Sub New()
        InitializeComponent()
        Me.SetStyle(CType(0, ControlStyles), True)
    End Sub

    ''' <summary>
    ''' Gets or Sets the BrowseItem list
    ''' </summary>
    Public Property BrowsableItems As IList(Of BrowseItem) = New List(Of BrowseItem)

    ''' <summary>
    ''' Gets or Sets the root node image
    ''' </summary>
    <Browsable(True)>
    Public Property CategoriesRootImage() As Image = My.Resources.BitmapRecourse.folder

    ''' <summary>
    ''' Gets or Sets the image of each node category
    ''' </summary>
    <Browsable(True)>
    Public Property CategoriesNodeImage() As Image = My.Resources.BitmapRecourse.folder

    ''' <summary>
    ''' Gets or Sets the image of each Item
    ''' </summary>
    <Browsable(True)>
    Public Property DefaultItemImage() As Image = My.Resources.BitmapRecourse.page


    ''' <summary>
    ''' Gets or Sets the Listview's View.  The run-time equivalent of ListView's View
    ''' </summary>
    <Browsable(True)>
    Public Property View As View
        Get
            Return LstTemplates.View
        End Get
        Set(ByVal value As View)
            LstTemplates.View = value
            ' Keeps the radio buttons in step with the view. Checking one fires its CheckedChanged
            ' handler, which sets the same view again.
            If value = View.LargeIcon Then
                RdbListviewIcons.Checked = True
            ElseIf value = View.Details Then
                RdbListviewDetails.Checked = True
            Else
                ' Views other than LargeIcon and Details have no radio button, so both are
                ' cleared.
                RdbListviewDetails.Checked = False
                RdbListviewIcons.Checked = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Written only by PreviewItem, so it keeps the last previewed item even after the list
    ''' selection is cleared.
    ''' </summary>
    Dim _selectedItem As BrowseItem
    ''' <summary>
    ''' Gets the selected item
    ''' </summary>
    Public Overridable ReadOnly Property SelectedItem As BrowseItem
        Get
            Return _selectedItem
        End Get
    End Property

    ''' <summary>
    ''' Raises the OnLoad Event
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' LoadItems reads the groups and RootNode that LoadCategories creates, so categories must
        ' be loaded first. Items added to BrowsableItems after load get no node or group.
        MyBase.OnLoad(e)
        LoadCategories()
        LoadItems(BrowsableItems)
    End Sub

    ''' <summary>
    ''' Set by LoadCategories. LoadItems expands it, and AfterSelect compares against it to tell the
    ''' "show all" node apart.
    ''' </summary>
    Dim RootNode As TreeNode

    ''' <summary>
    ''' Loads the categories
    ''' </summary>
    Private Sub LoadCategories()
        ' Rebuilds the tree and its image list from scratch, so the image indexes below start
        ' again at 0.
        TreCategories.Nodes.Clear()
        ImgTreeview.Images.Clear()

        ImgTreeview.Images.Add(CategoriesRootImage)
        ImgTreeview.Images.Add(CategoriesNodeImage)

        ' Root text comes from the label with colons removed, so a label reading "Categories:"
        ' gives a node named "Categories".
        RootNode = TreCategories.Nodes.Add(LblCategories.Text.Replace(":", Nothing))
        RootNode.ImageIndex = CATEGORIES_ROOT_IMAGE_INDEX
        RootNode.SelectedImageIndex = CATEGORIES_ROOT_IMAGE_INDEX

        ' Distinct collapses repeats, so three items in category "Forms" yield one group and one
        ' tree node.
        For Each category As String In (From item As BrowseItem In BrowsableItems Select itemCategory = item.Category).Distinct
            Dim group As New ListViewGroup(category, HorizontalAlignment.Left)
            group.Header = category
            ' The group name is the category string, which is the key LoadItems uses to look the
            ' group up.
            group.Name = category
            LstTemplates.Groups.Add(group)

            Dim node As New TreeNode(category)
            ' The node keeps its group in Tag, but AfterSelect filters by the node's Text rather
            ' than by this group.
            node.Tag = group
            node.ImageIndex = CATEGORIES_NODE_IMAGE_INDEX
            node.SelectedImageIndex = CATEGORIES_NODE_IMAGE_INDEX

            RootNode.Nodes.Add(node)
        Next
    End Sub

    ''' <summary>
    ''' Loads the Items
    ''' </summary>
    Private Sub LoadItems(ByVal Items As IList(Of BrowseItem))
        LstTemplates.Items.Clear()
        ImgLargeImages.Images.Clear()
        ImgSmallImages.Images.Clear()

        ' Added first so the default sits at index 0 in both lists. Items without a picture then
        ' use that shared index.
        ImgSmallImages.Images.Add(DefaultItemImage)
        ImgLargeImages.Images.Add(DefaultItemImage)

        For Each item In Items
            Dim vitem As New ListViewItem(item.Name)
            ' Looks the group up by name. If no group has that name, the indexer returns Nothing
            ' and the entry shows outside any group.
            vitem.Group = LstTemplates.Groups(item.Category)
            vitem.SubItems.Add(item.Description)
            vitem.Tag = item
            ' Pictures are appended to both lists in the same order, so one index fits both.
            ' Example: default at 0; an item with a picture gets 1, an item without one gets 0,
            ' and the next item with a picture gets 2.
            If item.Image IsNot Nothing Then
                ImgLargeImages.Images.Add(item.Image)
                ImgSmallImages.Images.Add(item.Image)
                vitem.ImageIndex = ImgLargeImages.Images.Count - 1
            Else
                vitem.ImageIndex = ITEMS_DEFAULT_IMAGE_INDEX
            End If
            LstTemplates.Items.Add(vitem)
        Next

        RootNode.Expand()
    End Sub

    ''' <summary>
    ''' Previews an item
    ''' </summary>
    ''' <param name="item"></param>
    Friend Overridable Sub PreviewItem(ByVal item As BrowseItem)
        ' Sets the value that SelectedItem returns and that BtnOk_Click checks before accepting.
        _selectedItem = item
        TxtTemplateDescription.Text = item.Name & " - " & item.Description
    End Sub

    Private Sub RdbListviewIcons_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdbListviewIcons.CheckedChanged
        If RdbListviewIcons.Checked Then LstTemplates.View = Global.System.Windows.Forms.View.LargeIcon
    End Sub

    Private Sub RdbListviewDetails_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdbListviewDetails.CheckedChanged
        If RdbListviewDetails.Checked Then LstTemplates.View = Global.System.Windows.Forms.View.Details
    End Sub

    Private Sub TreCategories_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreCategories.AfterSelect
        If e.Node Is RootNode Then
            LoadItems(BrowsableItems)
        Else
            ' Exact string match of each item's Category against the node text. ToList runs the
            ' query so LoadItems gets a fixed list.
            Dim query = From item As BrowseItem In BrowsableItems Where item.Category = e.Node.Text
            LoadItems(query.ToList)
        End If
    End Sub

    Private Sub LstTemplates_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstTemplates.SelectedIndexChanged
        ' Count is read as a Boolean, so any nonzero count counts as a selection. The event also
        ' fires with zero selected, and then nothing changes.
        If LstTemplates.SelectedItems.Count Then
            ' Tag holds the BrowseItem stored by LoadItems. Once enabled, OK stays enabled even
            ' when the selection clears.
            PreviewItem(LstTemplates.SelectedItems.Item(0).Tag)
            BtnOk.Enabled = True
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Setting DialogResult closes the form when it is shown as a modal dialog.
        DialogResult = Global.System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub BtnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstTemplates.DoubleClick, BtnOk.Click
        ' Double-clicks on the list are routed here too. Without a previewed item, neither a click
        ' nor a double-click closes the dialog.
        If SelectedItem IsNot Nothing Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
