' Builds a tag menu for a set of ITagable entities. Four fixed items (add tags, separator, remove
' all, separator) are created once. Every time the menu opens, the items after them are rebuilt
' from the union of the entities' tags. Checking a tag item removes that tag from every entity,
' and remove-all clears each entity's tags. TagTogglePending links OnItemClicked, the click
' handlers and OnClosing, so a close caused by a click is cancelled until the handler has finished
' and closes the menu itself. Two wrappers host the menu as the drop-down of a toolbar button or
' of a menu item.
Imports System.Windows.Forms
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Interfaces
Imports MelraLin.UI.My.Resources
Imports MelraLin.BLL.Managers
Imports MelraLin.UI.Forms.Dialogs

Namespace Controls.ContextMenus

    Public Class ContextMenuTags
        Inherits ContextMenuStrip
        ''' <summary>
        ''' Number of fixed items at the top of Items. Generated tag items start at this index.
        ''' </summary>
        Private Const TAG_INDEX_OFFSET As Integer = 4
        ''' <summary>
        ''' True while a tag click or remove-all is being handled. OnClosing cancels ItemClicked
        ''' closes while it is set.
        ''' </summary>
        Private TagTogglePending As Boolean = False

        Private WithEvents MnuAddTags As ToolStripMenuItem
        Private WithEvents MnuRemoveAllTags As ToolStripMenuItem
        Private WithEvents MnuSeperator1 As ToolStripSeparator = New ToolStripSeparator
        Private WithEvents MnuSeperator2 As ToolStripSeparator = New ToolStripSeparator

        Private _Entities As IEnumerable(Of ITagable)

        Public Sub New()
            MnuAddTags = New ToolStripMenuItem(CommonLanguage.TagsContextMenuAddTags, BitmapResource.tag_lightning2)
            MnuRemoveAllTags = New ToolStripMenuItem(CommonLanguage.TagsContextMenuRemoveAllTags, BitmapResource.link_break)
            AddHandler MnuAddTags.Click, Sub()
                                             ' The dialog receives whatever Entities holds at
                                             ' click time, not at construction.
                                             Using dialog As New FrmQuickAddTag With {.Entities = Entities}
                                                 dialog.ShowDialog()
                                             End Using
                                         End Sub

            Me.Items.Add(MnuAddTags)
            Me.Items.Add(MnuSeperator1)
            Me.Items.Add(MnuRemoveAllTags)
            Me.Items.Add(MnuSeperator2)
        End Sub

        Public Property Entities() As IEnumerable(Of ITagable)
            Get
                Return _Entities
            End Get
            Set(ByVal value As IEnumerable(Of ITagable))
                _Entities = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the union of the tags of all entities, with duplicates removed. Entities holding
        ''' {x, y} and {y, z} give x, y, z. Entities must be set before the menu opens, since it is
        ''' enumerated here.
        ''' </summary>
        Private Function GetContainsAlLeastOneList(ByVal allTags As IEnumerable(Of Tag)) As IEnumerable(Of Tag)

            Dim containsOneList As New List(Of Tag)

            For Each entity In Entities
                containsOneList = containsOneList.Concat(entity.Tags).ToList
            Next
            Return containsOneList.Distinct.ToList
        End Function

        ''' <summary>
        ''' Removes every generated item, including the "no items" placeholder, so each opening
        ''' starts from the four fixed items.
        ''' </summary>
        Private Sub ClearTagItems()
            If Items.Count > TAG_INDEX_OFFSET Then ' leaves the first 4 (MnuAddTags, MnuSeperator1, MnuRemoveAllTags, MnuSeperator2)
                While Items.Count <> TAG_INDEX_OFFSET
                    Items.RemoveAt(TAG_INDEX_OFFSET)
                End While
            End If
        End Sub

        Private Sub ToolStripDropTagButton_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Opening
            ClearTagItems()

            ' Generate Tags
            Dim allTags = New TagManager().GetTags()
            Dim containsAleastOne = GetContainsAlLeastOneList(allTags)
            For Each currentTag In containsAleastOne
                Dim menuItem As New ToolStripMenuItem(currentTag.Name, BitmapResource.tag_blue_delete)
                menuItem.CheckOnClick = True
                menuItem.Tag = currentTag
                AddHandler menuItem.CheckedChanged, AddressOf TagItemClicked
                Items.Add(menuItem)
            Next


            ' lazy but functional
            MnuSeperator2.Visible = containsAleastOne.Any()
            ' Remove-all and its separator are hidden when no entity has a tag.
            MnuRemoveAllTags.Visible = containsAleastOne.Any()

            If containsAleastOne.Count = 0 Then
                Dim none As New ToolStripMenuItem(CommonLanguage.TagsContextMenuNoItems)
                none.Font = New System.Drawing.Font(none.Font, Drawing.FontStyle.Italic)
                Items.Add(none)
            End If

            ' Opening runs on every show. Removing the handler before adding it keeps exactly one
            ' subscription, and RemoveHandler does nothing the first time.
            RemoveHandler MnuRemoveAllTags.Click, AddressOf TagClearItemsClicked
            AddHandler MnuRemoveAllTags.Click, AddressOf TagClearItemsClicked

        End Sub

        ''' <summary>
        ''' Raised through CheckOnClick's toggle. The tag is removed from every entity; the menu
        ''' item stays until the next opening rebuilds the list.
        ''' </summary>
        Private Sub TagItemClicked(ByVal sender As Object, ByVal e As EventArgs)
            TagTogglePending = True
            Dim clickedTag = DirectCast(DirectCast(sender, ToolStripMenuItem).Tag, Tag)
            For Each entity In Entities
                entity.Tags.Remove(clickedTag)
            Next

            TagTogglePending = False
            ' The flag is cleared first, so this close passes OnClosing.
            Me.Close(ToolStripDropDownCloseReason.ItemClicked)
        End Sub

        Private Sub TagClearItemsClicked(ByVal sender As Object, ByVal e As EventArgs)
            TagTogglePending = True
            For Each entity In Entities
                ' Empties each entity's tag collection.
                entity.Tags.Clear()
            Next

            TagTogglePending = False
            Me.Close(ToolStripDropDownCloseReason.ItemClicked)
        End Sub

        Protected Overrides Sub OnItemClicked(ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
            ' Marks the toggle as pending as soon as a tag item or remove-all is clicked, before
            ' its handler runs. Other clicks, such as add tags, leave the flag alone and close
            ' normally.
            If TypeOf e.ClickedItem.Tag Is Tag Or e.ClickedItem Is MnuRemoveAllTags Then
                TagTogglePending = True
            End If
            MyBase.OnItemClicked(e)
        End Sub

        Protected Overrides Sub OnClosing(ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs)
            ' "=" binds tighter than And, so only a close with reason ItemClicked while a toggle
            ' is pending is cancelled.
            e.Cancel = e.CloseReason = ToolStripDropDownCloseReason.ItemClicked And TagTogglePending
            MyBase.OnClosing(e)
        End Sub

    End Class

    Public Class ToolStripDropTagsButton
        Inherits ToolStripDropDownButton
        ''' <summary>
        ''' Each button owns its own menu and forwards Entities to it.
        ''' </summary>
        Private CmsTags As ContextMenuTags = New ContextMenuTags

        Public Sub New()
            MyBase.New()
            Text = CommonLanguage.Tags
            TextImageRelation = TextImageRelation.ImageAboveText
            Image = BitmapResource.tag_blue
            DropDown = CmsTags
        End Sub

        Public Property Entities() As IEnumerable(Of ITagable)
            Get
                Return CmsTags.Entities
            End Get
            Set(ByVal value As IEnumerable(Of ITagable))
                CmsTags.Entities = value
            End Set
        End Property
    End Class

    Public Class ToolStripMenuTags
        Inherits ToolStripMenuItem
        ''' <summary>
        ''' Same forwarding as the toolbar button, but hosted under a menu item.
        ''' </summary>
        Private CmsTags As ContextMenuTags = New ContextMenuTags

        Public Sub New()
            MyBase.New()
            Text = CommonLanguage.Tags
            Image = BitmapResource.tag_blue
            DropDown = CmsTags
        End Sub

        Public Property Entities() As IEnumerable(Of ITagable)
            Get
                Return CmsTags.Entities
            End Get
            Set(ByVal value As IEnumerable(Of ITagable))
                CmsTags.Entities = value
            End Set
        End Property
    End Class

End Namespace
