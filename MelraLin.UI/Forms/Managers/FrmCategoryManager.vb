' Lets the user add, rename, recolor and delete categories in a list view, keeping the edits in
' memory until they are saved. Categories holds the working collection from CategoryManager, and
' LoadCategories rebuilds the list rows and their icons from it whenever it changes shape. Each
' row's Tag points to its Category object, so rows and entities are matched by reference rather
' than by Id. Setting the Category property raises SelectedCategoryChanged, which enables or
' disables the toolbar buttons. Saving writes dirty entities, deletes those the collection reports
' as removed, and then reloads everything from the manager.
Imports MelraLin.Domain.Validate
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Managers

Namespace Forms.Managers
Public Class FrmCategoryManager

#Region "Private Variables"

    Dim _category As Category
    ''' <summary>
    ''' Declared WithEvents so that reassigning it in RefreshCategories moves the DirtyStateChanged
    ''' handler onto the new collection.
    ''' </summary>
    Private WithEvents Categories As IEntityCollection(Of Category)
    Private CategoryImages As New ImageList

#End Region

#Region "Private Properties"

    'Selected item and fires event when it changes
    Private Property Category() As Category
        Get
            Return _category
        End Get
        Set(ByVal value As Category)
            _category = value
            OnSelectedCategoryChanged()
        End Set
    End Property
#End Region

#Region "Private Events"
    Private Event SelectedCategoryChanged(ByVal sender As Object, ByVal e As EventArgs)
#End Region

    Sub New()

        InitializeComponent()

        CategoryImages.ColorDepth = ColorDepth.Depth32Bit
        LstCategories.SmallImageList = CategoryImages

        ' RefreshCategories already ends by calling LoadCategories, so the list is built twice
        ' during construction.
        RefreshCategories()
        LoadCategories()

    End Sub

#Region "Events"

    Private Sub OnSelectedCategoryChanged()
        RaiseEvent SelectedCategoryChanged(Me, New EventArgs)
    End Sub
#End Region


#Region "Database Transactions"

    'Save Categories
    Protected Sub SaveCategories() Handles BtnOk.Click
        ' Both Handles clauses on BtnOk.Click fire, so OK saves here and also closes the form.
        ' Ctrl+S calls only this overload, so it saves without closing.
        Dim manager As New CategoryManager

        'Updated categories
        For Each c As Category In Categories
            If c.IsDirty Then manager.Save(c)
        Next

        'Deleted categories
        For Each c As Category In Categories.RemovedItems
            ' Removed entities are deleted by Id alone; the collection's RemovedItems supplies the
            ' list.
            manager.Delete(c.Id)
        Next

        RefreshCategories()
    End Sub

#End Region

#Region "Toolbar Functions"

    Protected Function NewCategory() As Boolean Handles TlbCategoryNew.Click
        Dim result As String = InputBox(My.Resources.CommonLanguage.AddCategoryBoxMessage, My.Resources.CommonLanguage.AddCategoryBoxTitle, My.Resources.CommonLanguage.AddCategoryBoxDefault)
        ' An empty or cancelled InputBox returns an empty string, so nothing is added.
        If Not String.IsNullOrEmpty(result) Then
            Dim newCat As New Category
            With newCat
                .Color = Color.Gray
                .Name = result
                Categories.Add(newCat)
                ' Rebuilding the list clears the selection, so the toolbar returns to its disabled
                ' state.
                LoadCategories()
            End With
        End If
    End Function

    Protected Sub DeleteCategory() Handles TlbCategoryDelete.Click
        If Not Category Is Nothing Then
            If MessageBox.Show(String.Format(My.Resources.CommonLanguage.DeleteCategoryConfirm, Category.Name), My.Resources.CommonLanguage.MessageBoxWarning, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                ' The list row must be found before the entity leaves the collection, because the
                ' lookup compares Tag references.
                GetCategoryRow(Category).Remove()
                ' Removed by reference: new, unsaved categories all have Id 0 and compare equal.
                CType(Categories, IList(Of Category)).RemoveAt(Categories.ToList().FindIndex(Function(c As Category) c Is Category))
                StaCategoryCount.Text = Categories.Count
                Category = Nothing
                RefreshToolBarState()
            End If
        End If
    End Sub

    ''' <summary>
    ''' MarkClean followed by OnDirtyStateChanged hides the unsaved-changes indicator for the
    ''' freshly loaded data.
    ''' </summary>
    Protected Sub RefreshCategories() Handles TlbCategoryRefresh.Click
        With New CategoryManager
            Categories = .GetCategories
            Categories.MarkClean()
            Categories.OnDirtyStateChanged()
        End With
        LoadCategories()
    End Sub

#End Region

#Region "Category listview/gui function"

    Protected Sub LoadCategories()
        With New CategoryManager
            ' Images and items are cleared together so that each row's ImageIndex equals its
            ' position among the bitmaps. For example, the third category added gets ImageIndex 2.
            CategoryImages.Images.Clear()
            LstCategories.Items.Clear()
            ' The previous selection pointed at a row that no longer exists, so it is dropped.
            Category = Nothing

            For Each row As Category In Categories
                CategoryImages.Images.Add(.GetBitmap(row))
                Dim item As New ListViewItem
                With item
                    .Text = row.Name
                    .ImageIndex = CategoryImages.Images.Count - 1
                    .SubItems.Add(row.TimesUsed)
                    .Tag = row
                    LstCategories.Items.Add(item)
                End With
            Next
            StaCategoryCount.Text = Categories.Count
        End With
    End Sub

    Protected Sub RefreshToolBarState()
        TlbCategoryDelete.Enabled = Not Category Is Nothing
        TlbCategoryRecolor.Enabled = Not Category Is Nothing
        TlbCategoryRename.Enabled = Not Category Is Nothing
    End Sub

    Private Sub RenameCategory(ByVal cat As Category)
        If Not cat Is Nothing Then
            ' The new name is applied to the entity in LstCategories_AfterLabelEdit, not here.
            GetCategoryRow(cat).BeginEdit()
        End If
    End Sub

    Private Sub RecolorCategory(ByVal cat As Category)
        If Not cat Is Nothing Then
            With New ColorDialog
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    cat.Color = .Color
                    ' The bitmap is replaced at the row's existing ImageIndex, so no other row's
                    ' icon index shifts.
                    UpdateCategoryRow(GetCategoryRow(cat))
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing when no row's Tag is the same instance as cat.
    ''' </summary>
    Private Function GetCategoryRow(ByVal cat As Category) As ListViewItem
        Dim result As ListViewItem = Nothing
        For i As Integer = 0 To LstCategories.Items.Count - 1
            If LstCategories.Items(i).Tag Is cat Then
                result = LstCategories.Items(i)
                Exit For
            End If
        Next
        Return result
    End Function

    Private Sub UpdateCategoryRow(ByVal row As ListViewItem)
        Dim cat As Category = CType(row.Tag, Category)
        With New CategoryManager
            row.Text = cat.Name
            CategoryImages.Images.Item(row.ImageIndex) = .GetBitmap(cat)
        End With
    End Sub

#End Region


    Private Sub FrmCategoryManager_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' In VB, = binds tighter than And, so each test is a Boolean And of the modifier flag and
        ' the key match. Exit Sub ensures only one shortcut runs per key press.
        If e.Control And e.KeyCode = Keys.S Then SaveCategories() : Exit Sub
        If e.Control And e.KeyCode = Keys.N Then NewCategory() : Exit Sub
        If e.KeyCode = Keys.Delete Then DeleteCategory() : Exit Sub
        If e.KeyCode = Keys.F5 Then RefreshCategories() : Exit Sub
        If e.KeyCode = Keys.F2 Then RenameCategory(Category) : Exit Sub
        If e.KeyCode = Keys.F3 Then RecolorCategory(Category) : Exit Sub
    End Sub

    Private Sub FrmCategoryManager_SelectedCategoryChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SelectedCategoryChanged
        RefreshToolBarState()
    End Sub

#Region "Control Events"

    Private Sub LstCategories_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles LstCategories.AfterLabelEdit
        ' Label is also empty when the user finishes editing without changing the text, and
        ' cancelling keeps the existing name.
        If String.IsNullOrEmpty(e.Label) Then
            e.CancelEdit = True
        Else
            CType(LstCategories.Items.Item(e.Item).Tag, Category).Name = e.Label
            e.CancelEdit = False
        End If
    End Sub

    Private Sub LstCategories_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstCategories.SelectedIndexChanged
        ' Clearing the selection leaves the last chosen Category in place, so the toolbar stays
        ' enabled.
        If Not LstCategories.SelectedItems.Count = 0 Then Category = CType(LstCategories.SelectedItems(0).Tag, Category)
    End Sub

    Private Sub TlbCategoryRecolor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbCategoryRecolor.Click
        RecolorCategory(Category)
    End Sub

    Private Sub TlbCategoryRename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbCategoryRename.Click
        RenameCategory(Category)
    End Sub

    Private Sub SaveCategories(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click, BtnOk.Click
        Me.Close()
    End Sub

    Private Sub Categories_DirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Categories.DirtyStateChanged
        ' The indicator follows the collection's own dirty flag, which covers edits, additions and
        ' removals alike.
        StaCategoryIsDirty.Visible = Categories.IsDirty
    End Sub

#End Region

    Private Sub LstCategories_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstCategories.DoubleClick
        ' A double-click on a row opens the color picker for the selected category, the same as F3
        ' or the Recolor button.
        RecolorCategory(Category)
    End Sub
End Class
End Namespace
