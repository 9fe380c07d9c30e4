' Shows every stored icon in a list with its small image and which defaults it serves, and lets
' the user add, rename, re-image and delete icons and pick the icon used for each default group.
' Edits stay in memory in the Icons collection and in the five default fields until SaveIcons
' writes dirty icons, deletes removed ones and stores the default Ids in Configuration.
' RefreshIcons reloads everything from the business layer, and LoadIcons rebuilds the list and its
' image list from that in-memory state. Every change to the selected icon goes through
' IconEntityBase, whose event keeps the toolbar buttons in step.
Imports MelraLin.UI.Common
Imports MelraLin.Domain.Entities
Imports System.Text
Imports MelraLin.UI.Forms.Common
Imports MelraLin.Domain.Validate
Imports MelraLin.BLL
Imports MelraLin.BLL.Settings
Imports MelraLin.UI.Common.Interfaces

Namespace Forms.Managers
''' <summary>
''' Works on an Icon collection from BLL.Managers.IconManager, so nothing reaches storage until
''' SaveIcons runs.
''' </summary>
Public Class FrmIconManager
    Inherits System.Windows.Forms.Form

#Region "Events"

    'Selected Icon Change Event
    Private Event SelectedIconChanged(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region

#Region "Properties"

    'Selected Icon
    Private _icon As Icon
    ''' <summary>
    ''' The setter raises SelectedIconChanged on every assignment, even when the value is unchanged,
    ''' so setting it to Nothing is also how toolbar buttons get disabled.
    ''' </summary>
    Private Property IconEntityBase() As Icon
        Get
            Return _icon
        End Get
        Set(ByVal value As Icon)
            _icon = value
            OnSelectedIconChanged()
        End Set
    End Property

    'Collection Of Icons
    Private WithEvents Icons As IEntityCollection(Of Icon)

#End Region

#Region "Methods"

#Region "Images methods"
    ''' <summary>
    ''' Holds one image per list row, in the same order as the rows, because LoadIcons adds each
    ''' image just before creating its row and points the row at the last index.
    ''' </summary>
    Private IconImages As New ImageList()

#End Region

#Region "Event Methods"

    'When The Selected Icon Changes
    Private Sub OnSelectedIconChanged()
        RaiseEvent SelectedIconChanged(Me, New System.EventArgs)
    End Sub

#End Region

#Region "Common Methods"

    'Save icons and default icon settings
    Protected Sub SaveIcons() Handles BtnOk.Click
        ' Only dirty icons are saved. An unchanged icon costs no call.
        Dim mngr As New BLL.Managers.IconManager
        For Each item As Icon In Icons
            If item.IsDirty Then
                mngr.Save(item)
            End If
        Next

        'Delete the removed items from database
        For Each item As Icon In Icons.RemovedItems
            mngr.Delete(item.Id)
        Next

        'Sync the default Directory icon
        If Not DefaultDirectoryIcon Is Nothing Then
            ' Each default is stored as the chosen icon's Id, and 0 means no default is set.
            Configuration.DefaultDirectoryIconId = DefaultDirectoryIcon.Id
        Else
            Configuration.DefaultDirectoryIconId = 0
        End If

        'Sync the company default group icon
        If Not DefaultCompanyGroupIcon Is Nothing Then
            Configuration.DefaultCompanyGroupIconId = DefaultCompanyGroupIcon.Id
        Else
            Configuration.DefaultCompanyGroupIconId = 0
        End If

        'Sync the default contact icon
        If Not DefaultContactGroupIcon Is Nothing Then
            Configuration.DefaultContactGroupIconId = DefaultContactGroupIcon.Id
        Else
            Configuration.DefaultContactGroupIconId = 0
        End If

        If Not DefaultFavoriteGroupIcon Is Nothing Then
            Configuration.DefaultFavoriteGroupIconId = DefaultFavoriteGroupIcon.Id
        Else
            Configuration.DefaultFavoriteGroupIconId = 0
        End If

        If Not DefaultCakeGroupIcon Is Nothing Then
            Configuration.DefaultCakeIconId = DefaultCakeGroupIcon.Id
        Else
            Configuration.DefaultCakeIconId = 0
        End If

        ' Reloading afterwards replaces the in-memory collection and defaults with what storage
        ' now holds, and marks the collection clean.
        RefreshIcons()
    End Sub

    'Add a new icon
    Protected Function NewIcon() As Boolean Handles TlbIconNew.Click
        ' InputBox returns an empty string when the user cancels, so cancelling and entering no
        ' name both add nothing.
        Dim iconName As String = InputBox(My.Resources.CommonLanguage.AddIconBoxMessage, My.Resources.CommonLanguage.AddIconBoxTitle, My.Resources.CommonLanguage.AddIconBoxDefault)
        If Not String.IsNullOrEmpty(iconName) Then
            'Create a new icon
            Dim iconItem As New Icon
            ' A new icon starts with a built-in bitmap until the user picks another image.
            iconItem.Icon = My.Resources.BitmapResource.shape_3d
            iconItem.Name = iconName

            'Add it to the collection
            Icons.Add(iconItem)

            ' The list is rebuilt from the collection, which also clears the current selection.
            LoadIcons()
        End If
    End Function

    'Delete the selected icon
    Protected Sub DeleteIcon() Handles TlbIconDelete.Click
        'Check if there is an icon selected
        If Not IconEntityBase Is Nothing Then
            ' The user must confirm before anything is removed. Even then, storage is changed only
            ' later, when SaveIcons deletes what Icons.RemovedItems reports.
            If MessageBox.Show(String.Format(My.Resources.CommonLanguage.DeleteIconConfirm, IconEntityBase.Name), My.Resources.CommonLanguage.MessageBoxWarning, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                'Remove from the list
                Dim row As ListViewItem = GetIconRow(IconEntityBase)
                ' The list row is found by reference before the selection is cleared. Clearing the
                ' selection first would leave nothing to look up.
                row.Remove()

                'Remove from the collection
                ' Removed by reference: new, unsaved icons all have Id 0 and compare equal.
                CType(Icons, IList(Of Icon)).RemoveAt(Icons.ToList().FindIndex(Function(i As Icon) i Is IconEntityBase))
                StaIconCount.Text = Icons.Count
                ' Clearing the selection disables the toolbar through the SelectedIconChanged
                ' event, and RefreshToolBarState is then called directly as well.
                IconEntityBase = Nothing
                RefreshToolBarState()
            End If
        End If
    End Sub

    'Refresh The list of available icons
    Protected Sub RefreshIcons() Handles TlbIconRefresh.Click
        Dim bll As New BLL.Managers.IconManager
        ' Because Icons is declared WithEvents, assigning a new collection moves the
        ' DirtyStateChanged handler to that collection.
        Icons = bll.GetIconList
        ' Each default is looked up again by the Id held in Configuration.
        DefaultDirectoryIcon = bll.GetIcon(Configuration.DefaultDirectoryIconId)
        DefaultContactGroupIcon = bll.GetIcon(Configuration.DefaultContactGroupIconId)
        DefaultCompanyGroupIcon = bll.GetIcon(Configuration.DefaultCompanyGroupIconId)
        DefaultFavoriteGroupIcon = bll.GetIcon((Configuration.DefaultFavoriteGroupIconId))
        DefaultCakeGroupIcon = bll.GetIcon(Configuration.DefaultCakeIconId)
        ' The collection is marked clean before OnDirtyStateChanged is called, so the status bar
        ' reflects the freshly loaded state.
        Icons.MarkClean()
        Icons.OnDirtyStateChanged
        LoadIcons()
    End Sub

    'Load icons in the list
    Protected Sub LoadIcons()
        'Clean The List
        IconImages.Images.Clear()
        LstIcons.Items.Clear()
        ' Rebuilding discards the old rows, so the selection is reset rather than left pointing at
        ' a row that no longer exists.
        IconEntityBase = Nothing

        'Load icons
        For Each item As Icon In Icons
            'Create a new Row
            IconImages.Images.Add(item.Icon)
            Dim lstRow As ListViewItem = New ListViewItem
            lstRow.Text = item.Name
            ' The image was just added, so Count - 1 is its index. For example, the third icon
            ' gets index 2.
            lstRow.ImageIndex = (IconImages.Images.Count - 1)
            lstRow.Tag = item

            'Add the sub items
            Dim defaultText As ListViewItem.ListViewSubItem = lstRow.SubItems.Add(String.Empty)
            ' Collects the names of every default this icon serves, joined with "; ". For example,
            ' an icon that is both the directory and contact group default shows both names
            ' separated by "; ".
            Dim txt As New StringBuilder

            If Not DefaultDirectoryIcon Is Nothing Then
                ' Defaults are matched to rows by Id, not by reference.
                If DefaultDirectoryIcon.Id = item.Id Then
                    If txt.Length <> 0 Then
                        txt.Append("; ")
                    End If
                    txt.Append(My.Resources.CommonLanguage.DefaultDirectoryIconString)
                End If
            End If

            If Not DefaultContactGroupIcon Is Nothing Then
                If DefaultContactGroupIcon.Id = item.Id Then
                    If txt.Length <> 0 Then
                        txt.Append("; ")
                    End If
                    txt.Append(My.Resources.CommonLanguage.DefaultContactGroupIconString)
                End If
            End If

            If Not DefaultCompanyGroupIcon Is Nothing Then
                If DefaultCompanyGroupIcon.Id = item.Id Then
                    If txt.Length <> 0 Then
                        txt.Append("; ")
                    End If
                    txt.Append(My.Resources.CommonLanguage.DefaultCompanyGroupIconString)
                End If
            End If

            If Not DefaultFavoriteGroupIcon Is Nothing Then
                If DefaultFavoriteGroupIcon.Id = item.Id Then
                    If txt.Length <> 0 Then
                        txt.Append("; ")
                    End If
                    txt.Append(My.Resources.CommonLanguage.DefaultFavoriteIconString)
                End If
            End If

            If Not DefaultCakeGroupIcon Is Nothing Then
                If DefaultCakeGroupIcon.Id = item.Id Then
                    If txt.Length <> 0 Then
                        txt.Append("; ")
                    End If
                    txt.Append(My.Resources.CommonLanguage.DefaultBirthDayIconString)
                End If
            End If

            defaultText.Text = txt.ToString

            'Add the row to the list
            LstIcons.Items.Add(lstRow)
        Next

        'stat bar
        StaIconCount.Text = Icons.Count
    End Sub

    'Refresh the state of tool bar buttons
    Protected Sub RefreshToolBarState()
        ' Every selection-dependent action is enabled only while an icon is selected.
        TlbIconDelete.Enabled = Not IconEntityBase Is Nothing
        TlbIconChangeIcon.Enabled = Not IconEntityBase Is Nothing
        TlbIconRename.Enabled = Not IconEntityBase Is Nothing
        TlbIconDefaults.Enabled = Not IconEntityBase Is Nothing
    End Sub

    Private Sub RenameIcon(ByVal cat As Icon)
        If Not cat Is Nothing Then
            Dim row As ListViewItem = GetIconRow(cat)
            ' Starts in-place label editing. The new name is written back in
            ' LstIcons_AfterLabelEdit.
            row.BeginEdit()
        End If
    End Sub

    Private Sub ChangeIconImage(ByVal ent As Icon)
        If Not ent Is Nothing Then
            Dim Bmp As Bitmap = Helpers.PictureHelper.GetValidImageFromDisk()
            If Not Bmp Is Nothing Then
                ' Both sides must be at most 16 pixels. For example, 16x16 is accepted, while
                ' 16x24 or 24x16 shows the too-large message.
                If Bmp.Size.Height <= 16 Then
                    If Bmp.Size.Width <= 16 Then
                        ent.Icon = Bmp
                        ' Updates the existing row in place instead of rebuilding the whole list,
                        ' so the selection survives.
                        UpdateCategoryRow(GetIconRow(ent))
                    Else
                        MessageBox.Show(My.Resources.CommonLanguage.IconsImageChangeToLarge, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    MessageBox.Show(My.Resources.CommonLanguage.IconsImageChangeToLarge, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' This matches rows by reference against the argument. It returns
    ''' Nothing when no row holds it.
    ''' </summary>
    Private Function GetIconRow(ByVal ent As Icon) As ListViewItem
        Dim row As ListViewItem = Nothing
        For i As Integer = 0 To LstIcons.Items.Count - 1
            If LstIcons.Items(i).Tag Is ent Then
                row = LstIcons.Items(i)
                Exit For
            End If
        Next
        Return row
    End Function

    Private Sub UpdateCategoryRow(ByVal row As ListViewItem)
        ' Relies on each row's Tag holding its Icon, as LoadIcons sets it.
        Dim category As Icon = CType(row.Tag, Icon)
        row.Text = category.Name
        ' Replaces the image in the slot the row already uses, so no index needs to change.
        IconImages.Images.Item(row.ImageIndex) = category.Icon
        ' Forces a repaint, so the replaced image shows at once.
        LstIcons.Invalidate()
    End Sub

#End Region

#End Region

#Region "Constructors"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        IconImages.ColorDepth = ColorDepth.Depth32Bit
        ' The image list is attached before any rows are loaded, so row image indexes resolve
        ' against it.
        LstIcons.SmallImageList = IconImages
        RefreshIcons()
        LoadIcons()
    End Sub

#End Region

#Region "Event Handlers"

    'Keyboard Shortcuts
    Private Sub FrmCategoryManager_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Save 
        If e.Control And e.KeyCode = Keys.S Then
            ' Ctrl+S saves without closing, unlike the OK button, which both saves and closes
            ' through two handlers.
            SaveIcons()
        ElseIf e.Control And e.KeyCode = Keys.N Then
            'New
            NewIcon()
        ElseIf e.KeyCode = Keys.Delete Then
            'Delete 
            DeleteIcon()
        ElseIf e.KeyCode = Keys.F5 Then
            'Refresh
            RefreshIcons()
        ElseIf e.KeyCode = Keys.F2 Then
            ' F2 and F3 act only when an icon is selected, because both methods ignore Nothing.
            RenameIcon(IconEntityBase)
        ElseIf e.KeyCode = Keys.F3 Then
            ChangeIconImage(IconEntityBase)
        End If
    End Sub

    'Selected Icon Change Event
    Private Sub FrmIconManager_SelectedIconChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SelectedIconChanged
        ' Runs on every selection change, including the resets done by LoadIcons and DeleteIcon.
        RefreshToolBarState()
    End Sub

    Private Sub LstIcons_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles LstIcons.AfterLabelEdit
        ' An empty or missing label cancels the edit, so an icon can never get a blank name this
        ' way.
        If String.IsNullOrEmpty(e.Label) Then
            e.CancelEdit = True
        Else
            ' e.Item is the row index, and the Tag on that row gives the Icon whose name is
            ' changed.
            CType(LstIcons.Items(e.Item).Tag, Icon).Name = e.Label
            e.CancelEdit = False
        End If
    End Sub

    Private Sub LstIcons_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstIcons.SelectedIndexChanged
        ' When the selection is cleared, the count is zero and IconEntityBase keeps its previous
        ' value.
        If LstIcons.SelectedItems.Count <> 0 Then
            IconEntityBase = CType(LstIcons.SelectedItems(0).Tag, Icon)
        End If
    End Sub

    'Shows if the Collection is Dirty
    Private Sub Icons_DirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Icons.DirtyStateChanged
        ' Shows the unsaved-changes marker while the collection reports itself dirty.
        StaIconIsDirty.Visible = Icons.IsDirty
    End Sub

    Private Sub TlbIconRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbIconRename.Click
        RenameIcon(IconEntityBase)
    End Sub

    Private Sub TlbIconChangeIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbIconChangeIcon.Click
        ChangeIconImage(IconEntityBase)
    End Sub

    ''' <summary>
    ''' Handles both buttons. Cancel closes without saving, and unsaved edits are discarded with the
    ''' form.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click, BtnOk.Click
        Close()
    End Sub

    Private Sub TlbIconDefaultsDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbIconDefaultsDirectory.Click
        ' Assigns the selected icon as the default in memory. LoadIcons then refreshes the Default
        ' column, and MarkDirty flags the collection as having unsaved changes.
        DefaultDirectoryIcon = IconEntityBase
        LoadIcons()
        Icons.MarkDirty()
    End Sub

    Private Sub TlbIconDefaultsContactGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbIconDefaultsContactGroup.Click
        DefaultContactGroupIcon = IconEntityBase
        LoadIcons()
        Icons.MarkDirty()
    End Sub

    Private Sub TlbIconDefaults_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbIconDefaults.DropDownOpening
        ' Each menu entry is checked when its default equals the selected icon, using the Icon
        ' type's = operator.
        TlbIconDefaultsDirectory.Checked = DefaultDirectoryIcon = IconEntityBase
        TlbIconDefaultsContactGroup.Checked = DefaultContactGroupIcon = IconEntityBase
        TlbIconDefaultCompanyGroup.Checked = DefaultCompanyGroupIcon = IconEntityBase
        TlbIconDefaultsFavorite.Checked = DefaultFavoriteGroupIcon = IconEntityBase
        TlbIconDefaultsCake.Checked = DefaultCakeGroupIcon = IconEntityBase
    End Sub

    Private Sub TlbIconDefaultCompanyGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbIconDefaultCompanyGroup.Click
        DefaultCompanyGroupIcon = IconEntityBase
        LoadIcons()
        Icons.MarkDirty()
    End Sub

    Private Sub TlbIconDefaultsFavorite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbIconDefaultsFavorite.Click
        ' Same pattern as the other default handlers: set the field, rebuild the list, then mark
        ' the collection dirty.
        DefaultFavoriteGroupIcon = IconEntityBase

        LoadIcons()
        Icons.MarkDirty()
    End Sub

    Private Sub TlbIconDefaultsCake_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbIconDefaultsCake.Click
        ' The cake default is saved under Configuration.DefaultCakeIconId and labelled with the
        ' birthday text in LoadIcons.
        DefaultCakeGroupIcon = IconEntityBase
        LoadIcons()
        Icons.MarkDirty()
    End Sub

#End Region

#Region "Default Groups Icons Variables"
    ''' <summary>
    ''' These fields hold the chosen defaults in memory until SaveIcons runs. Nothing means no
    ''' default and is saved as 0.
    ''' </summary>
    Private DefaultDirectoryIcon As Icon
    Private DefaultContactGroupIcon As Icon
    Private DefaultCompanyGroupIcon As Icon
    Private DefaultFavoriteGroupIcon As Icon
    Private DefaultCakeGroupIcon As Icon
#End Region


End Class
End Namespace
