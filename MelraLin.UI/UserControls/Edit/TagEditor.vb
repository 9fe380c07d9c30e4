' Lets the user choose which tags belong to a collection, with one list showing every tag the
' TagManager returns (optionally filtered by search text) and a second list showing the assigned
' collection held in Tags. Assigning Tags raises TagsChanged, which LoadTags handles, so setting
' the property rebuilds both lists and also notifies outside listeners. The add, remove and create
' handlers change the Tags collection in place and reload only the selected list; changing the
' collection this way does not raise TagsChanged. New tags are saved through TagManager before
' they can be assigned.
Imports MelraLin.UI.Components.Controls.ExtendedBasis
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Extensions
Imports MelraLin.BLL.Managers

Namespace UserControls.Edit
Public Class TagEditor

    Public Event TagsChanged(ByVal sender As Object, ByVal e As EventArgs)

#Region "Properties"
    Private _tags As IEntityCollection(Of Tag)
    ''' <summary>
    ''' True only while the search box holds non-whitespace text; LoadTags reads it to decide
    ''' whether to filter and tint the available list.
    ''' </summary>
    Private SearchActive As Boolean = False
    ''' <summary>
    ''' Assigned only by LoadTags once Tags is non-null; BtnAddAll iterates it, so "add all" follows
    ''' whatever filter was applied at the last load.
    ''' </summary>
    Private VisibleAvailableTags As IEnumerable(Of Tag)
    Private _AddNewTagToSelectedTags As Boolean = True

    Sub New()

        ' Dit aanroep is vereist door de designer.
        InitializeComponent()
        ' Voeg eventuele initialisaties toe na de InitializeComponent() aanroep.
        AddHandler TxtSearch.TextChanged, AddressOf SearchStringChanged

        'Columns toevoegen voor LstAvailableTags
        LstAvailableTags.AddColumn(EntityColumns.General_Image)
        LstAvailableTags.AddColumn(EntityColumns.Tag_Name, 200, True, True)
        LstAvailableTags.LoadColumns()

        'Columns toevoegen voor LstSelectedTags
        LstSelectedTags.AddColumn(EntityColumns.General_Image)
        LstSelectedTags.AddColumn(EntityColumns.Tag_Name, 200, True, True)
        LstSelectedTags.LoadColumns()
    End Sub

    Public Property Tags As IEntityCollection(Of Tag)
        Get
            Return _tags
        End Get
        Set(ByVal valueNew As IEntityCollection(Of Tag))
            ' Raising the event here, rather than calling LoadTags directly, is what makes both
            ' lists refresh, because LoadTags handles TagsChanged.
            _tags = valueNew
            'de table reinitailiseren
            OnTagsChanged()
        End Set
    End Property

    ''' <summary>
    ''' Geeft aan of nieuwe tags automatisch toegevoegd worden aan de geselecteerde tags
    ''' </summary>
    Public Property AddNewTagToSelectedTags As Boolean
        Get
            Return _AddNewTagToSelectedTags
        End Get
        Set(ByVal value As Boolean)
            _AddNewTagToSelectedTags = value
        End Set
    End Property

    Public Sub OnTagsChanged()
        RaiseEvent TagsChanged(Me, New EventArgs)
    End Sub

#End Region

#Region "Functions"


    ''' <summary>
    ''' Does nothing while Tags is Nothing, so neither list is filled and VisibleAvailableTags keeps
    ''' its previous value.
    ''' </summary>
    Public Sub LoadTags() Handles Me.TagsChanged
        If Not _tags Is Nothing Then
            'Tag manager aanmaken
            Dim TagManager As New TagManager

            VisibleAvailableTags = TagManager.GetTags

            'Filtering
            If SearchActive Then
                LstAvailableTags.BackColor = Drawing.Color.Beige

                ' Case-insensitive substring match: search text "red" keeps both "Red" and
                ' "Bored".
                VisibleAvailableTags = (From t In VisibleAvailableTags Where t.Name.Contains(TxtSearch.Text, StringComparison.OrdinalIgnoreCase))
            Else
                LstAvailableTags.BackColor = Drawing.Color.White
            End If

            LstAvailableTags.Entities = VisibleAvailableTags
            LstAvailableTags.LoadEntities()

            LstSelectedTags.Entities = _tags
            LstSelectedTags.LoadEntities()
        End If
    End Sub

    Private Sub SearchStringChanged()
        If String.IsNullOrWhiteSpace(TxtSearch.Text) Then
            SearchActive = False
        Else
            SearchActive = True
        End If

        LoadTags()
    End Sub
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click, LstAvailableTags.DoubleClick

        ' Length is converted to Boolean, so any non-zero count of selected rows counts as true.
        If LstAvailableTags.SelectedItems.Length Then

            For i As Integer = 0 To LstAvailableTags.SelectedItems.Length - 1

                'ophalen van geselecteerde rij
                'Andes deze wordt aan de lijst toegevoegd van de usercontrol die de tageditor bevat
                Dim SelectedTempTableTag As Tag = CType(LstAvailableTags.SelectedItems(i).Tag, Tag)

                ' The Contains check keeps a tag from being added twice when it is already
                ' assigned.
                If Not Tags.Contains(SelectedTempTableTag) Then
                    Tags.Add(SelectedTempTableTag)
                End If

            Next

            'tabel selectedtag herladen 
            LstSelectedTags.LoadEntities()
        End If
    End Sub

    Private Sub BtnAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddAll.Click
        ' Only the tags visible under the current filter are added; assigned tags that do
        ' not match the search text are kept.
        For Each VisibleTag As Tag In VisibleAvailableTags
            If Not Tags.Contains(VisibleTag) Then
                Tags.Add(VisibleTag)
            End If
        Next

        'tabel selectedtag herladen 
        LstSelectedTags.LoadEntities()
    End Sub

    Private Sub BtnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveAll.Click
        ' Empties the caller's collection itself rather than replacing it, so the caller's
        ' reference sees the cleared state.
        Tags.Clear()
        LstSelectedTags.LoadEntities()
    End Sub

    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemove.Click, LstSelectedTags.DoubleClick

        If LstSelectedTags.SelectedItems.Length Then

            For i As Integer = 0 To LstSelectedTags.SelectedItems.Length - 1

                'ophalen van geselecteerde rij
                'Andes deze wordt aan de lijst toegevoegd van de usercontrol die de tageditor bevat
                Dim SelectedTempTableTag As Tag = CType(LstSelectedTags.SelectedItems(i).Tag, Tag)
                ' Each row's Tag property holds the Tag entity that LoadEntities bound to it, and
                ' that entity is removed from the assigned collection.
                Tags.Remove(SelectedTempTableTag)
            Next

            'tabel selectedtag herladen 
            LstSelectedTags.LoadEntities()
        End If


    End Sub

    Private Sub BtnAddNewTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddNewTag.Click
        'checken of'ie bestaat
        If Not String.IsNullOrWhiteSpace(TxtNewTag.Text) Then
            Dim TagManager As New TagManager
            ' Duplicate names are rejected before saving; the input is cleared so the user starts
            ' over.
            If TagManager.Exists(TxtNewTag.Text) Then
                MessageBox.Show(My.Resources.CommonLanguage.TagEditorAddTagExists, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                TxtNewTag.Text = Nothing
            Else
                'aanmaken
                Dim Tag As New Tag
                Tag.Name = TxtNewTag.Text

                ' The tag is saved first so that the following LoadTags lists it among the
                ' available tags, with the current filter reapplied.
                Call TagManager.Save(Tag)
                'herladen
                LoadTags()

                'toevoegen aan geselecteerde
                If AddNewTagToSelectedTags Then
                    ' Adds the same instance that was just saved, so it matches the newly loaded
                    ' row.
                    Tags.Add(Tag)
                    LstSelectedTags.LoadEntities()
                End If

                TxtNewTag.Text = Nothing
            End If
        Else
            MessageBox.Show(My.Resources.CommonLanguage.TagEditorAddTagEmpty, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub TxtNewTag_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNewTag.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter reuses the button logic, with Me passed as the sender.
            BtnAddNewTag_Click(Me, e)
        End If
    End Sub

#End Region

End Class
End Namespace
