' Lists categories with icons in a list view, optionally filtered by the search box, and opens a
' new entity list for a group filtered by one clicked category or by several checked ones.
' LoadCategories is the single rebuild path: refresh, reload, initialization, search changes and
' the toolbar refresh button all end there. The SearchActive flag is set on every text change and
' read by LoadCategories to decide on filtering and the highlight colour. The two search toolbar
' buttons decide whether new groups are company or contact groups.
Imports MelraLin.BLL
Imports MelraLin.Domain
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Extensions.Extensions
Imports MelraLin.UI.Components.Controls
Imports MelraLin.UI.Panels.Entities

Namespace Panels.App
''' <summary>
''' A class that represents a panel that contains categories.
''' </summary>
Partial Public Class PanCategoryView
    Inherits PanBase

#Region "Members"
    ''' <summary>
    ''' Holds one image per listed category, in list order, so that each item's ImageIndex points to
    ''' its own bitmap.
    ''' </summary>
    Private CategoryImages As New ImageList
    Private SearchActive As Boolean = False
#End Region

#Region "Properties"
    Private WithEvents Categories As IEntityCollection(Of Category)
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Create a new instance of a <see cref="PanCategoryView"/> class.
    ''' </summary>
    ''' <param name="frmPool">The form pool. </param>
    ''' <param name="panelPool">The panel pool. </param>
    Sub New(ByRef frmPool As EntityFormManager, ByVal panelPool As EntityListManager)
        MyBase.New(frmPool, panelPool)
        Me.InitializeComponent()

        'Optimize Icon
        Me.Icon = Icon.FromHandle(My.Resources.BitmapResource.chart_pie.GetHicon)

        ' Every keystroke updates SearchActive and rebuilds the whole list, so filtering is live.
        AddHandler Me.TxtSearch.TextChanged, Sub() Me.SearchStringChanged()

        ' Set before any image is added, so category bitmaps keep their alpha channel.
        Me.CategoryImages.ColorDepth = Windows.Forms.ColorDepth.Depth32Bit
        Me.LstCategories.SmallImageList = Me.CategoryImages
    End Sub
#End Region

#Region "Methods"

#Region "Public"
    Public Overrides Sub RefreshEntities()
        Me.ReloadPanel()
    End Sub

    Public Overrides Sub ReloadPanel()
        'Reload the categories
        Me.LoadCategories()
    End Sub

    Public Sub InitializeCategoryView()
        Me.LoadCategories()
    End Sub

    Public Sub Clear()
        Me.LstCategories.Items.Clear()
    End Sub
#End Region

#Region "Protected"
    Protected Sub LoadCategories()
        Dim Manager As New CategoryManager
        ' The images and the items are cleared together so that image indexes restart at 0 along
        ' with the items.
        Me.CategoryImages.Images.Clear()
        Me.LstCategories.Items.Clear()

        Dim Cats As IEnumerable(Of Category) = Manager.GetCategories

        'Apply the filter
        If Me.SearchActive Then
            'Highlight the listview
            Me.LstCategories.BackColor = Color.Beige
            ' Case-insensitive ordinal substring match: the search text "ma" keeps "Marketing" and
            ' "Germany" but drops "Sales".
            Cats = From t In Cats
            Where t.Name.Contains(Me.TxtSearch.Text, StringComparison.OrdinalIgnoreCase)
        Else
            Me.LstCategories.BackColor = Color.White
        End If

        For Each cat In Cats
            'Load the image
            Me.CategoryImages.Images.Add(Manager.GetBitmap(cat))

            'Create a new Listview item
            Dim Item As New ListViewItem
            Item.Text = cat.Name
            ' The bitmap for this category was just added, so its index is the last one: the third
            ' category gets image index 2.
            Item.ImageIndex = Me.CategoryImages.Images.Count - 1
            ' The Category is stored on the item so that the click and multi-select handlers can
            ' get it back.
            Item.Tag = cat

            'Add the item to the list
            Me.LstCategories.Items.Add(Item)
        Next

        'Resize the Column Header Names
        Me.LstCategories.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.ColumnContent)
    End Sub
#End Region

#Region "Private"
    ''' <summary>
    ''' Picks the fallback bitmap that GetBitmap receives when building a single-category view's
    ''' icon.
    ''' </summary>
    Private Function GetGroupImage(ByVal ent As Group) As Bitmap
        If TypeOf ent Is ContactGroup Then
            Return My.Resources.BitmapResource.group
        Else
            Return My.Resources.BitmapResource.buildings
        End If
    End Function
#End Region

#Region "Create View"

    ''' <summary>
    ''' The toolbar toggle decides the group type, and the TempIdentifier set here is a format
    ''' pattern that CreateView fills with the category id.
    ''' </summary>
    Private Function GetNewGroup() As EntityGroup
        If Me.TlbCatsSearchCompanies.Checked Then
            Dim NewGroup As New CompanyGroup
            NewGroup.TempIdentifier = "CAT_CONTACT_{0}"
            NewGroup.EnableCategoryFilter = True
            Return NewGroup
        Else
            Dim NewGroup As New ContactGroup
            NewGroup.TempIdentifier = "CAT_COMPANY_{0}"
            NewGroup.EnableCategoryFilter = True
            Return NewGroup
        End If
    End Function

    Private Sub CreateView(ByVal cat As Category)
        Dim Manager As New CategoryManager
        'Create a new group
        Dim NewGroup = Me.GetNewGroup()
        NewGroup.Name = cat.Name
        ' For a category with Id 7, the {0} placeholder becomes 7, giving one identifier per
        ' category and group type.
        NewGroup.TempIdentifier = String.Format(NewGroup.TempIdentifier, cat.Id)
        NewGroup.Categories.Add(cat)

        'Create view
        Dim lst = Me.EntityPanelPool.NewEntityList(NewGroup)
        lst.Icon = Icon.FromHandle(Manager.GetBitmap(cat, Me.GetGroupImage(NewGroup)).GetHicon)
    End Sub

    Private Sub CreateView(ByVal cats As IEnumerable(Of Category))
        Dim Manager As New CategoryManager
        'Create a new group
        Dim NewGroup = Me.GetNewGroup
        Dim str As New Text.StringBuilder
        For Each cat In cats
            str.Append(cat.Name)
            ' Separators go between names only: checking "Red" and "Blue" gives the name "Red;
            ' Blue".
            If cat IsNot cats.Last Then
                str.Append("; ")
            End If
        Next
        NewGroup.Name = str.ToString
        ' A group made from several categories gets no identifier at all.
        NewGroup.TempIdentifier = Nothing

        'Add categories to filter
        NewGroup.Categories.AddRange(cats)

        'Create view
        Dim lst = Me.EntityPanelPool.NewEntityList(NewGroup)
        lst.Icon = Icon.FromHandle(My.Resources.BitmapResource.find_category.GetHicon)

        ' Unchecks everything after the view opens, so the next multi-select starts from an empty
        ' set.
        For Each item As ListViewItem In Me.LstCategories.CheckedItems
            item.Checked = False
        Next
    End Sub
#End Region

#Region "Event Procedures"
    Private Sub SearchStringChanged()
        If String.IsNullOrWhiteSpace(Me.TxtSearch.Text) Then
            Me.SearchActive = False
        Else
            Me.SearchActive = True
        End If

        Me.LoadCategories()
    End Sub

    Private Sub LstCategories_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LstCategories.Click
        ' A click can land without leaving a selected item, in which case there is nothing to
        ' open.
        If Me.LstCategories.SelectedItems.Count = 0 Then Exit Sub
        Me.CreateView(CType(Me.LstCategories.SelectedItems(0).Tag, Category))
    End Sub

    Private Sub TlbCatsMultipleSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TlbCatsMultipleSelect.Click
        ' With nothing checked, no empty group is created.
        If Me.LstCategories.CheckedItems.Count = 0 Then Exit Sub
        Dim cats As New List(Of Category)

        For Each item As ListViewItem In Me.LstCategories.CheckedItems
            cats.Add(item.Tag)
        Next

        Me.CreateView(cats)
    End Sub

    ''' <summary>
    ''' One handler serves both buttons and makes them exclusive: whichever button was clicked ends
    ''' up checked and the other one unchecked.
    ''' </summary>
    Private Sub TlbCatsSearchContacts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TlbCatsSearchCompanies.Click, TlbCatsSearchContacts.Click
        'Set Check State of toolbar options
        Me.TlbCatsSearchCompanies.Checked = sender Is Me.TlbCatsSearchCompanies
        Me.TlbCatsSearchContacts.Checked = sender Is Me.TlbCatsSearchContacts
    End Sub

    Private Sub TlbCatsRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TlbCatsRefresh.Click
        Me.LoadCategories()
    End Sub

#End Region
#End Region

End Class
End Namespace
