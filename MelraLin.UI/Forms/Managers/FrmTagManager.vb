' Manages tags in a dialog. Tags are loaded from TagManager into a collection that tracks dirty
' state and removed items. Each tag is shown as a list view row whose Tag holds the entity, and
' the user can add, rename and remove tags in memory. Selecting a row sets the current tag, which
' raises SelectedTagChanged so the toolbar enables Delete and Rename. Changes reach the store only
' when SaveTags runs, from OK or Ctrl+S. OK has two Click handlers, so it both saves and closes
' the form.
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Validate
Imports MelraLin.UI.My.Resources
Imports MelraLin.UI.Common
Imports System.Windows.Forms

Namespace Forms.Managers
Public Class FrmTagManager

#Region "--- Constructor ---"

    Public Sub New()
        InitializeComponent()

        ' 32-bit depth keeps the bitmap's alpha channel; this single image sits at index 0, which
        ' every row uses.
        TagImages.ColorDepth = ColorDepth.Depth32Bit
        TagImages.Images.Add(My.Resources.BitmapResource.tag_blue)


        LstTags.SmallImageList = TagImages

        ' Tags is Nothing until RefreshTags assigns it, so this must run before anything reads the
        ' collection.
        RefreshTags()

        LoadTags()
    End Sub

#End Region

#Region "--- Properties ---"

    ''' <summary>
    ''' Every assignment, including Nothing, raises SelectedTagChanged, which keeps the toolbar
    ''' buttons in step with the selection.
    ''' </summary>
    Private Property TagEntityBase() As Tag
        Get
            Return _tag
        End Get
        Set(ByVal value As Tag)
            _tag = value
            OnSelectedTagChanged()
        End Set
    End Property

#End Region

#Region "--- Methods ---"

    ''' <summary>
    ''' Only dirty tags are saved, and removed tags are deleted by Id. Reloading afterwards replaces
    ''' the collection with the stored state.
    ''' </summary>
    Protected Sub SaveTags() Handles BtnOk.Click
        Dim mng As New TagManager

        For Each Tag As Tag In Tags
            If Tag.IsDirty Then mng.Save(Tag)
        Next

        For Each Tag As Tag In Tags.RemovedItems
            mng.Delete(Tag.Id)
        Next

        RefreshTags()
    End Sub

    Protected Function NewTag() As Boolean Handles TlbTagNew.Click
        ' Cancel or an empty answer adds nothing; a new tag exists only in memory until the next
        ' save.
        Dim TagName = InputBox(CommonLanguage.AddTagBoxMessage, CommonLanguage.AddTagBoxTitle, CommonLanguage.AddTagBoxDefault)

        If (Not String.IsNullOrEmpty(TagName)) Then
            Dim ent As New Tag
            ent.Name = TagName

            Tags.Add(ent)
            LoadTags()
        End If

    End Function

    Protected Sub DeleteTag() Handles TlbTagDelete.Click
        If TagEntityBase Is Nothing Then
            Return
        End If

        If MessageBox.Show(
            String.Format(CommonLanguage.DeleteTagConfirm, TagEntityBase.Name),
            CommonLanguage.MessageBoxWarning,
            MessageBoxButtons.YesNo,
            MessageBoxIcon.Exclamation,
            MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
            ' The row is found by reference and removed before the entity, while TagEntityBase
            ' still points at it.
            GetTagRow(TagEntityBase).Remove()
            ' Removing from Tags puts the tag in RemovedItems, which SaveTags deletes from the
            ' store.
            ' Removed by reference: new, unsaved tags all have Id 0 and compare equal.
            CType(Tags, IList(Of Tag)).RemoveAt(Tags.ToList().FindIndex(Function(t As Tag) t Is TagEntityBase))
            StaTagCount.Text = Tags.Count
            ' Clearing the selection disables Delete and Rename through the property setter.
            TagEntityBase = Nothing
            RefreshToolBarState()
        End If
    End Sub

    Protected Sub RefreshTags() Handles TlbTagRefresh.Click
        Dim mng As New TagManager
        Tags = mng.GetTags
        ' A freshly loaded collection is marked clean so fetched tags do not count as edits;
        ' raising the event then updates the dirty indicator.
        CType(Tags, IDirty).MarkClean()
        CType(Tags, IDirty).OnDirtyStateChanged()
        LoadTags()
    End Sub

    Protected Sub LoadTags()
        ' Rows are rebuilt from scratch, so the old selection no longer applies and is cleared.
        LstTags.Items.Clear()

        TagEntityBase = Nothing

        For Each Tag As Tag In Tags
            Dim item As New ListViewItem
            item.Text = Tag.Name
            item.ImageIndex = 0
            ' The empty subitem fills the second column so every row has the same shape.
            item.SubItems.Add(CType(Nothing, String))
            item.Tag = Tag
            LstTags.Items.Add(item)
        Next
        StaTagCount.Text = Tags.Count
    End Sub

    Protected Sub RefreshToolBarState()
        TlbTagDelete.Enabled = TagEntityBase IsNot Nothing
        TlbTagRename.Enabled = TagEntityBase IsNot Nothing
    End Sub

    Private Sub RenameTag(ByVal ent As Tag)
        If ent IsNot Nothing Then
            GetTagRow(ent).BeginEdit()
        End If
    End Sub

#End Region

#Region "--- Privates ---"

    ''' <summary>
    ''' A linear search by reference that returns Nothing when no row holds the entity.
    ''' </summary>
    Private Function GetTagRow(ByVal ent As Tag) As ListViewItem
        Dim retVal As ListViewItem = Nothing
        For i As Integer = 0 To LstTags.Items.Count - 1
            If LstTags.Items(i).Tag Is ent Then
                retVal = LstTags.Items(i)
                Exit For
            End If
        Next
        Return retVal
    End Function

    Private Sub UpdateTagRow(ByVal row As ListViewItem)
        Dim ent As Tag = CType(row.Tag, Tag)
        row.Text = ent.Name
    End Sub

#End Region

#Region "--- Event Handlers ---"

    Private Sub FrmCategoryManager_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Ctrl+S saves without closing, unlike OK; Delete, F5 and F2 work without a modifier.
        If e.Control And e.KeyCode = Keys.S Then
            'Save the form
            SaveTags()
        ElseIf e.Control And e.KeyCode = Keys.N Then
            'New item
            NewTag()
        ElseIf e.KeyCode = Keys.Delete Then
            'Delete the item
            DeleteTag()
        ElseIf e.KeyCode = Keys.F5 Then
            'Refresh the form
            RefreshTags()
        ElseIf e.KeyCode = Keys.F2 Then
            'Rename the form
            RenameTag(TagEntityBase)
        End If
    End Sub

    Private Sub FrmCategoryManager_SelectedCategoryChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SelectedTagChanged
        RefreshToolBarState()
    End Sub

    Private Sub LstCategories_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles LstTags.AfterLabelEdit
        ' An empty label, or Nothing when the edit is cancelled, keeps the old text; otherwise the
        ' new name is written to the entity and saved with the rest.
        If String.IsNullOrEmpty(e.Label) Then
            e.CancelEdit = True
            Return
        Else
            CType(LstTags.Items(e.Item).Tag, Tag).Name = e.Label
            e.CancelEdit = False
        End If
    End Sub

    Private Sub LstCategories_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstTags.SelectedIndexChanged
        ' Deselecting every row leaves the current tag unchanged, so the toolbar stays enabled.
        If LstTags.SelectedItems.Count = 0 Then
            Return
        End If

        TagEntityBase = CType(LstTags.SelectedItems(0).Tag, Tag)
    End Sub

    Private Sub TlbCategoryRename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbTagRename.Click
        RenameTag(TagEntityBase)
    End Sub

    ''' <summary>
    ''' Cancel only closes, so any unsaved in-memory changes are discarded.
    ''' </summary>
    Private Sub SaveCategories(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click, BtnOk.Click
        Me.Close()
    End Sub

    Private Sub Categories_DirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tags.DirtyStateChanged
        StaTagIsDirty.Visible = CType(Tags, IDirty).IsDirty()
    End Sub

#End Region

#Region "--- Events ---"

    Private Event SelectedTagChanged(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub OnSelectedTagChanged()
        RaiseEvent SelectedTagChanged(Me, New EventArgs)
    End Sub

#End Region

#Region "--- Fields ---"

    Dim _tag As Tag
    ''' <summary>
    ''' WithEvents lets Categories_DirtyStateChanged follow whichever collection RefreshTags
    ''' assigns.
    ''' </summary>
    Private WithEvents Tags As IEntityCollection(Of Tag)
    Private TagImages As New System.Windows.Forms.ImageList

#End Region
End Class
End Namespace
