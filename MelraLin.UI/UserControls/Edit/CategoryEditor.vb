' Lets the user choose categories by moving them between an available list, filled from
' CategoryManager, and a selected list showing the assigned Categories collection. Assigning
' Categories raises CategoriesChanged, which LoadCategories handles, so both lists refill whenever
' a new collection is set. Typing in TxtSearch narrows the available list by name through the same
' reload. The add and remove handlers change the assigned collection in place and redraw only the
' selected list, so they raise no change event.
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Managers
Imports MelraLin.UI.Components.Controls.Tables
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Extensions

Namespace UserControls.Edit
Public Class CategoryEditor


#Region "Members"

    Private _categories As IEntityCollection(Of Category)
    Private SearchActive As Boolean = False
    ''' <summary>
    ''' Holds the available categories from the last load, filtered while a search is active;
    ''' BtnAddAll copies from it, so adding all takes only what is currently shown.
    ''' </summary>
    Private VisibleAvailableCats As IEnumerable(Of Category)

#End Region


#Region "Sub-Type Declarations"

    Public Event CategoriesChanged(ByVal sender As Object, ByVal e As EventArgs)

#End Region


#Region "Constructor"

    Public Sub New()
        InitializeComponent()
        AddHandler TxtSearch.TextChanged, AddressOf SearchStringChanged

        LstAvailableCats.AddColumn(EntityColumns.Category_Name)
        LstAvailableCats.AddColumn(EntityColumns.General_Image, 200, True, True)
        LstAvailableCats.LoadColumns()

        LstSelectedCats.AddColumn(EntityColumns.Category_Name)
        LstSelectedCats.AddColumn(EntityColumns.General_Image, 200, True, True)
        LstSelectedCats.LoadColumns()
    End Sub

#End Region


#Region "Properties"

    Public Property Categories() As IEntityCollection(Of Category)
        Get
            Return _categories
        End Get
        Set(ByVal value As IEntityCollection(Of Category))
            _categories = value
            OnCategoriesChanged()
        End Set
    End Property

#End Region


#Region "Public Methods"

    Public Sub OnCategoriesChanged()

        RaiseEvent CategoriesChanged(Me, New EventArgs())

    End Sub

    Public Sub LoadCategories() Handles Me.CategoriesChanged

        ' With no collection assigned, neither list is loaded.
        If _categories IsNot Nothing Then

            Dim catmgr As New CategoryManager
            VisibleAvailableCats = catmgr.GetCategories()

            If SearchActive Then
                LstAvailableCats.BackColor = Color.Beige
                ' Matching is a case-insensitive substring test on Name, so "ram" matches
                ' "Programs"; the query is deferred, so TxtSearch.Text is read each time the
                ' result is enumerated.
                VisibleAvailableCats = From t As Category In VisibleAvailableCats Where t.Name.Contains(TxtSearch.Text, StringComparison.OrdinalIgnoreCase)
            Else
                LstAvailableCats.BackColor = Color.White
            End If

            LstAvailableCats.Entities = VisibleAvailableCats

            LstAvailableCats.LoadEntities()
            LstSelectedCats.Entities = _categories
            LstSelectedCats.LoadEntities()


        End If

    End Sub

    Private Sub SearchStringChanged()

        ' Whitespace-only text counts as no search, so the full list comes back on a white
        ' background.
        If String.IsNullOrWhiteSpace(TxtSearch.Text) Then

            SearchActive = False
        Else

            SearchActive = True

        End If

        LoadCategories()

    End Sub


#End Region

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click, LstAvailableCats.DoubleClick

        If LstAvailableCats.SelectedItems.Length <> 0 Then
            Dim currentv As Category
            For i As Integer = 0 To LstAvailableCats.SelectedItems.Length - 1
                currentv = DirectCast(LstAvailableCats.SelectedItems(i).Tag, Category)
                ' Categories already present are skipped, so adding the same category twice leaves
                ' one copy.
                If Not Categories.Contains(currentv) Then
                    Categories.Add(currentv)
                End If
            Next

            LstSelectedCats.LoadEntities()

        End If
    End Sub

    Private Sub BtnAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddAll.Click


        ' Clearing first makes the selection equal to the visible, possibly filtered, available
        ' list instead of appending to it.
        Categories.Clear()

        Categories.AddRange(VisibleAvailableCats)


        LstSelectedCats.LoadEntities()

    End Sub

    Private Sub BtnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveAll.Click

        Categories.Clear()

        LstSelectedCats.LoadEntities()
    End Sub

    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemove.Click, LstSelectedCats.DoubleClick

        If Not LstSelectedCats.SelectedItems.Length = 0 Then

            For i As Integer = 0 To LstSelectedCats.SelectedItems.Length - 1
                ' Each selected row's Tag holds its Category, which is taken out of the assigned
                ' collection.
                Categories.Remove(DirectCast(LstSelectedCats.SelectedItems(i).Tag, Category))
            Next

            LstSelectedCats.LoadEntities()
        End If
    End Sub

End Class
End Namespace
