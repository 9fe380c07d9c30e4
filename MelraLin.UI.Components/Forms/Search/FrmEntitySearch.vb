Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Query
Imports MelraLin.UI.Components.Controls.Tables

Namespace Forms.Search
''' <summary>
''' A modal search dialog: the search control's criteria are looked up with the BLL and the hits
''' shown in an entity table. OK (or a double click on a hit) closes it with SelectedEntity set to
''' the picked hit; Cancel leaves SelectedEntity Nothing.
''' </summary>
Public MustInherit Class FrmEntitySearch(Of T As Class)
    Inherits Form

    Private ReadOnly _searchControl As Control
    Private ReadOnly _table As EntityTable(Of T)
    Private ReadOnly _btnSearch As New Button With {.Text = My.Resources.CommonLanguage.Search, .Dock = DockStyle.Right, .Width = 100}
    Private ReadOnly _btnOk As New Button With {.Text = My.Resources.CommonLanguage.ButtonOK, .Width = 90, .Anchor = AnchorStyles.Right Or AnchorStyles.Bottom}
    Private ReadOnly _btnCancel As New Button With {.Text = My.Resources.CommonLanguage.ButtonCancel, .Width = 90, .Anchor = AnchorStyles.Right Or AnchorStyles.Bottom, .DialogResult = DialogResult.Cancel}

    Protected Sub New(ByVal searchControl As Control, ByVal table As EntityTable(Of T), ByVal columns As EntityColumns())
        _searchControl = searchControl
        _table = table
        Text = My.Resources.CommonLanguage.Search
        ClientSize = New Size(640, 520)
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
        MinimizeBox = False

        Dim buttons As New Panel With {.Dock = DockStyle.Bottom, .Height = 40}
        _btnCancel.Location = New Point(buttons.Width - _btnCancel.Width - 8, 8)
        _btnOk.Location = New Point(_btnCancel.Left - _btnOk.Width - 8, 8)
        buttons.Controls.AddRange(New Control() {_btnOk, _btnCancel})

        Dim searchBar As New Panel With {.Dock = DockStyle.Top, .Height = Math.Max(searchControl.Height, 30), .Padding = New Padding(4)}
        searchControl.Dock = DockStyle.Fill
        searchBar.Controls.Add(searchControl)
        searchBar.Controls.Add(_btnSearch)

        table.Dock = DockStyle.Fill
        table.MultiSelect = False
        table.AddColumn(EntityColumns.General_Image)
        For Each cln As EntityColumns In columns
            table.AddColumn(cln, 175)
        Next
        table.LoadColumns()

        Controls.Add(table)
        Controls.Add(searchBar)
        Controls.Add(buttons)
        AcceptButton = _btnSearch
        CancelButton = _btnCancel

        AddHandler _btnSearch.Click, Sub() Search()
        AddHandler _btnOk.Click, Sub() Choose()
        AddHandler table.EntityDoubleClicked, Sub() Choose()
    End Sub

    ''' <summary>
    ''' The picked hit; Nothing until one is chosen.
    ''' </summary>
    Public Property SelectedEntity As T

    ''' <summary>
    ''' The table showing the hits.
    ''' </summary>
    Public ReadOnly Property Table As EntityTable(Of T)
        Get
            Return _table
        End Get
    End Property

    ''' <summary>
    ''' The entities matching all criteria.
    ''' </summary>
    Protected MustOverride Function Find(ByVal criteria As IList(Of Critirea)) As IEnumerable(Of T)

    Protected MustOverride Function GetCriteria() As IList(Of Critirea)

    ''' <summary>
    ''' Looks the search control's criteria up and shows the hits.
    ''' </summary>
    Public Sub Search()
        _table.Entities = Find(GetCriteria())
        _table.LoadEntities()
    End Sub

    Private Sub Choose()
        Dim selected As IList(Of T) = _table.GetSelectedEntities()
        If selected.Count = 0 Then Return
        SelectedEntity = selected(0)
        DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
End Namespace
