Imports MelraLin.Domain.Extensions
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.ManagerAdds

Namespace Panels.App
Public Class PanTagView

    Private WithEvents Tags As IEntityCollection(Of Tag)
    ''' <summary>
    ''' Holds a single image at index 0, which LoadTags assigns to every tag item.
    ''' </summary>
    Private TagImages As New ImageList

    ''' <summary>
    ''' Set by SearchStringChanged and read by LoadTags to decide whether to filter.
    ''' </summary>
    Private SearchActive As Boolean = False

#Region " Construction"

    Public Sub New(ByRef frmPool As EntityFormManager, ByVal panelPool As Entities.EntityListManager)
        MyBase.New(frmPool, panelPool)

        'initializiation codes
        InitializeComponent()

        'set the forms icon
        MyBase.Icon = Icon.FromHandle(My.Resources.BitmapResource.tag_blue.GetHicon)

        ' Each text change reloads and refilters the whole list.
        AddHandler TxtSearch.TextChanged, AddressOf SearchStringChanged

        'configure tagimagelist
        TagImages.ColorDepth = ColorDepth.Depth32Bit
        TagImages.Images.Add(My.Resources.BitmapResource.tag_blue)

        LstTags.SmallImageList = TagImages
    End Sub

#End Region

    ''' <summary>
    ''' Overrides the baseclass handling of refreshing entities, because a
    ''' full update is required
    ''' </summary>
    ''' <remarks>Call ReloadPanel() to refresh own contents</remarks>
    Public Overrides Sub RefreshEntities()
        ' A full reload is used instead of the base refresh, so tags added or removed elsewhere
        ' show up.
        ReloadPanel()
    End Sub

    Public Overrides Sub ReloadPanel()
        LoadTags()
    End Sub

    Public Sub InitializeTagView()
        LoadTags()
    End Sub

    Public Sub Clear()
        LstTags.Items.Clear()
    End Sub

#Region " Load Tags "

    ''' <summary>
    ''' Rebuilds the list from scratch on every call: it fetches all tags through a new TagManager
    ''' and clears the current items. While a search is active it keeps only tags whose Name
    ''' contains the search text, ignoring case, and tints the list beige. For example, "cli" keeps
    ''' "Client" and "Clinic".
    ''' </summary>
    Protected Sub LoadTags()
        Dim managerTags As New BLL.Managers.TagManager

        Me.LstTags.Items.Clear()

        Dim list As IEnumerable(Of Tag) = managerTags.GetTags()

        If SearchActive = True Then
            LstTags.BackColor = Color.Beige

            list = list _
                   .Select(Function(t) t) _
                   .Where(Function(t) t.Name.Contains(TxtSearch.Text, StringComparison.OrdinalIgnoreCase))
        Else
            LstTags.BackColor = Color.White
        End If

        For Each tag As Tag In list
            Dim listItem As New ListViewItem()
            listItem.Text = tag.Name
            listItem.ImageIndex = 0
            ' The Tag object is kept on the item so click and multi-select handlers can read it
            ' back with DirectCast.
            listItem.Tag = tag
            Me.LstTags.Items.Add(listItem)
        Next

        ' Sized after filling, so column 0 fits the longest name currently shown.
        LstTags.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.ColumnContent)
    End Sub

    ''' <summary>
    ''' ContactGroup gets the group icon; any other Group type gets the buildings icon.
    ''' </summary>
    Private Function GetGroupImage(ByVal ent As Group) As Bitmap
        If TypeOf ent Is ContactGroup Then
            Return My.Resources.BitmapResource.group_tag
        Else
            Return My.Resources.BitmapResource.buildings_tag
        End If
    End Function

    ''' <summary>
    ''' The checked search button decides the group type. TempIdentifier keeps a "{0}" placeholder
    ''' that CreateView(Tag) fills with the tag Id.
    ''' </summary>
    Private Function GetNewGroup() As EntityGroup
        If TlbTagsSearchCompanies.Checked = True Then
            Dim resultGroup As New Domain.Entities.CompanyGroup()
            resultGroup.TempIdentifier = "TAG_CONTACT_{0}"
            resultGroup.EnableTagFilter = True

            Return resultGroup
        Else
            Dim resultGroup As New Domain.Entities.ContactGroup()
            resultGroup.TempIdentifier = "TAG_COMPANY_{0}"
            resultGroup.EnableTagFilter = True

            Return resultGroup
        End If
    End Function

    Private Sub CreateView(ByVal tag As Tag)
        Dim managerTags As New BLL.Managers.TagManager

        Dim result As EntityGroup = GetNewGroup()
        result.Name = tag.Name
        ' For a tag with Id 7, the "{0}" placeholder becomes "7".
        result.TempIdentifier = String.Format(result.TempIdentifier, tag.Id)
        result.Tags.Add(tag)

        ' The entity list pool creates the form, and the icon is set on the form it returns.
        Dim frm As Form = EntityPanelPool.NewEntityList(result)
        frm.Icon = Icon.FromHandle(GetGroupImage(result).GetHicon)
    End Sub

    Private Sub CreateView(ByVal tags As IEnumerable(Of Tag))
        Dim managerTags As New BLL.Managers.TagManager

        Dim result As EntityGroup = GetNewGroup()

        Dim sb As New System.Text.StringBuilder()
        For Each tag As Tag In tags
            sb.Append(tag.Name)

            ' Compares by reference against the last element, so tags "A" and "B" give the name
            ' "A; B".
            If tag IsNot tags.Last Then
                sb.Append("; ")
            End If
        Next
        result.Name = sb.ToString

        ' Multi-tag views get no identifier, unlike single-tag views.
        result.TempIdentifier = Nothing

        result.Tags.AddRange(tags)
        Dim frm As Form = EntityPanelPool.NewEntityList(result)
        frm.Icon = Icon.FromHandle(My.Resources.BitmapResource.find_tag.GetHicon)

        'deselect all items
        For Each item As ListViewItem In LstTags.CheckedItems
            item.Checked = False
        Next
    End Sub

    Private Sub SearchStringChanged()
        ' Whitespace-only text counts as no search, which restores the white, unfiltered list.
        If String.IsNullOrWhiteSpace(TxtSearch.Text) Then
            SearchActive = False
        Else
            SearchActive = True
        End If

        LoadTags()
    End Sub

#End Region

#Region " List "

    Private Sub LstTags_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstTags.Click
        ' Clicks with no selected item are ignored, and only the first selected item opens a view.
        If LstTags.SelectedItems.Count = 0 Then Return

        CreateView(DirectCast(LstTags.SelectedItems(0).Tag, Tag))
    End Sub

#End Region

#Region " Toolstrip "

    Private Sub TlbCatsMultipleSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbTagsMultipleSelect.Click
        ' With nothing checked, no view is created.
        If LstTags.CheckedItems.Count = 0 Then Return

        Dim checkedTags As New List(Of Tag)

        For Each item As ListViewItem In LstTags.CheckedItems
            checkedTags.Add(DirectCast(item.Tag, Tag))
        Next

        CreateView(checkedTags)
    End Sub

    ''' <summary>
    ''' Both buttons share this handler, so exactly one stays checked, like radio buttons.
    ''' </summary>
    Private Sub TlbTagsSearchContacts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbTagsSearchCompanies.Click, TlbTagsSearchContacts.Click
        TlbTagsSearchCompanies.Checked = sender Is TlbTagsSearchCompanies
        TlbTagsSearchContacts.Checked = sender Is TlbTagsSearchContacts
    End Sub

    Private Sub TlbTagsRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbTagsRefresh.Click
        LoadTags()
    End Sub

#End Region

End Class
End Namespace
