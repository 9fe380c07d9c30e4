' Builds a categories drop-down for a set of entities: on each opening it rebuilds one checkable
' item per category between two fixed separators, checking the categories that every entity
' already has. Toggling an item adds that category to, or removes it from, every entity. The
' remove-all item clears the categories of every entity. CategoryTogglePending links
' OnItemClicked, the click handlers and OnClosing, so the menu closes only after the entities are
' updated. Entities must be set before the menu opens.
Imports System.Windows.Forms
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Interfaces
Imports MelraLin.BLL.Managers

Namespace Controls.ContextMenus
Public Class ContextMenuCategory
    Inherits ContextMenuStrip

#Region "Constructor"
    ''' <summary>
    ''' Fixed layout: remove-all at index 0, first separator at 1, second separator at 2 and edit
    ''' item at 3, so category items inserted from CATEGORY_INDEX_OFFSET land between the two
    ''' separators.
    ''' </summary>
    Sub New()
        'Add fixed elements
        Items.Add(MnuRemoveAllMarkedCategories)
        Items.Add(MnuSeperator1)
        Items.Add(MnuSeperator2)
        Items.Add(MnuEditCategories)
    End Sub
#End Region

#Region "Injection properties"
    Property Entities As IEnumerable(Of ICategorizable)
#End Region

#Region "Public properties"
    <System.ComponentModel.Browsable(True)> _
    Property ShowEditButton As Boolean
        Get
            Return Me.MnuEditCategories.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.MnuSeperator2.Visible = value
            Me.MnuEditCategories.Visible = value
        End Set
    End Property
#End Region

#Region "Public events"
    Public Event EditCategoriesButtonClicked(sender As Object, e As EventArgs)
    Public Sub OnEditCategoriesButtonClicked()
        RaiseEvent EditCategoriesButtonClicked(Me, New EventArgs())
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Starts from the full list and intersects it with each entity's Categories in turn, so only
    ''' categories shared by every entity remain; entities {A,B} and {B,C} give {B}, and no entities
    ''' returns the whole list.
    ''' </summary>
    Private Function GetContainsAlLeastOneList(ByVal allCats As IEnumerable(Of Category)) As IEnumerable(Of Category)
        Dim intersections As New List(Of Category)
        intersections.AddRange(allCats)
        For Each ent In Entities
            intersections = intersections.Intersect(ent.Categories).ToList
        Next
        Return intersections
    End Function

    Private Sub ClearCategoryItems()
        ' Removes items at index 2 until the second separator is back at index 2, dropping both
        ' old category items and any earlier "no items" label; it relies on that separator still
        ' being in Items.
        If Me.Items.IndexOf(Me.MnuSeperator2) > CATEGORY_INDEX_OFFSET Then
            While Not Me.Items.IndexOf(Me.MnuSeperator2) = CATEGORY_INDEX_OFFSET
                Me.Items.RemoveAt(CATEGORY_INDEX_OFFSET)
            End While
        End If
    End Sub
#End Region

#Region "Share Event Handles"
    ''' <summary>
    ''' True while a category change is in progress; OnClosing cancels ItemClicked closes while it
    ''' is set.
    ''' </summary>
    Private CategoryTogglePending As Boolean = False

    Private Sub ToolStripDropCategoryButton_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Opening

        'Remove the category items
        ClearCategoryItems()

        'Loop all category items
        Dim manager As New CategoryManager
        Dim cats = manager.GetCategories
        Dim itemIndex As Integer = CATEGORY_INDEX_OFFSET
        Dim containsAll = GetContainsAlLeastOneList(cats)
        For Each cat In cats

            Dim item As New ToolStripMenuItem(cat.Name, manager.GetBitmap(cat))
            item.CheckOnClick = True
            item.Checked = containsAll.Contains(cat)
            item.Tag = cat
            AddHandler item.CheckedChanged, AddressOf CategoryItemClicked
            Me.Items.Insert(itemIndex, item)
            itemIndex += 1
        Next

        If cats.Count = 0 Then
            Dim befItem As New ToolStripMenuItem(My.Resources.CommonLanguage.CategoriesContextMenuNoItems)
            befItem.Font = New Font(befItem.Font, FontStyle.Italic)
            Me.Items.Insert(itemIndex, befItem)
        End If

        'Add mark for all active option.
        RemoveHandler MnuRemoveAllMarkedCategories.Click, AddressOf CategoryClearItemsClicked
        AddHandler MnuRemoveAllMarkedCategories.Click, AddressOf CategoryClearItemsClicked
    End Sub

    ''' <summary>
    ''' CheckOnClick has already flipped Checked: checked adds the category to each entity lacking
    ''' it, so no duplicates; unchecked removes it from every entity. The flag is cleared before
    ''' Close so the close is not cancelled.
    ''' </summary>
    Private Sub CategoryItemClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        CategoryTogglePending = True
        Dim menuItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim cat As Category = DirectCast(menuItem.Tag, Category)
        For Each ent In Entities
            If menuItem.Checked Then
                'Check it
                If Not ent.Categories.Contains(cat) Then ent.Categories.Add(cat)
            Else
                'UnCheck it
                ent.Categories.Remove(cat)
            End If
        Next
        CategoryTogglePending = False
        Close(ToolStripDropDownCloseReason.ItemClicked)
    End Sub

    Private Sub CategoryClearItemsClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        CategoryTogglePending = True

        For Each ent In Entities
            ent.Categories.Clear()
        Next

        CategoryTogglePending = False
        Close(ToolStripDropDownCloseReason.ItemClicked)
    End Sub

    Protected Overrides Sub OnItemClicked(ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        ' Flags category and remove-all clicks so the automatic close is cancelled and the menu
        ' waits for the handler's own Close.
        If TypeOf e.ClickedItem.Tag Is Category Or e.ClickedItem Is MnuRemoveAllMarkedCategories Then
            CategoryTogglePending = True
        End If
        MyBase.OnItemClicked(e)
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs)
        e.Cancel = e.CloseReason = ToolStripDropDownCloseReason.ItemClicked And CategoryTogglePending
        MyBase.OnClosing(e)
    End Sub

    Private Sub MnuEditCategories_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuEditCategories.Click
        OnEditCategoriesButtonClicked()
    End Sub
#End Region

#Region "Global Variables"
    ''' <summary>
    ''' Position of the first category item, just after MnuSeperator1.
    ''' </summary>
    Const CATEGORY_INDEX_OFFSET = 2
    Private WithEvents MnuSeperator1 As New ToolStripSeparator
    Private WithEvents MnuSeperator2 As New ToolStripSeparator
    Private WithEvents MnuRemoveAllMarkedCategories As New ToolStripMenuItem(My.Resources.CommonLanguage.DeleteCategoryMarking)
    Private WithEvents MnuEditCategories As New ToolStripMenuItem(My.Resources.CommonLanguage.EditCategories)
#End Region
End Class

End Namespace
