' Provides a quick-search dialog for contacts and companies, on two tabs, that opens its results
' as a new entity list through the shared EntityPanelPool. The constructor fills each tab's
' search-in combo and its combo of existing lists of the matching type, preselecting the list
' passed in. On Search, GenerateView uses the active tab and its search-in combo to choose between
' two searches. A global search builds query criteria for the business layer, and a view search
' filters the chosen list's loaded entities in memory with VB Like patterns from ToLikePattern.
' The window title follows the search-in choice through SearchInChanged and SearchTabChanged.
Imports MelraLin.BLL.Managers, MelraLin.Domain, MelraLin.Domain.Enums, MelraLin.Domain.Query, MelraLin.Domain.Entities
Imports MelraLin.UI.Components
Imports MelraLin.UI.Components.Controls.ExtendedBasis
Imports MelraLin.UI.My.Resources
Imports MelraLin.UI.Panels.Entities

Namespace Forms.Dialogs
Public Class FrmQuickSearch


#Region "Fields"
    ''' <summary>
    ''' Item indices of both search-in combos, which match the order the items are added in the
    ''' constructor.
    ''' </summary>
    Private Const SEARCH_IN_COMPLETE_ADDRESSBOOK As Integer = 0
    Private Const SEARCH_IN_SPECIFIC_VIEW As Integer = 1
#End Region

#Region "Properties"
    ''' <summary>
    ''' Supplies the existing lists offered as views and creates the list window that shows each
    ''' search result.
    ''' </summary>
    Public Property EntityPanelPool As UI.Panels.Entities.EntityListManager

#End Region


#Region "Constructor"

    ''' <summary>
    ''' With no current list, both search-in combos stay on the complete address book and neither
    ''' tab is preselected, because TypeOf Nothing is False for every case below.
    ''' </summary>
    Sub New(ByVal EntityPanelPool As Panels.Entities.EntityListManager)
        Me.New(EntityPanelPool, Nothing)
    End Sub

    Sub New(ByVal EntityPanelPool As Panels.Entities.EntityListManager, ByVal entityList As Panels.PanBase)
        InitializeComponent()

        ' These handlers are attached before SelectedIndex is set below, so that first assignment
        ' already sets the view combo's enabled state and the title.
        AddHandler CmbContactsSearchIn.SelectedIndexChanged, Sub()
                                                                 ' Only a specific view needs a list to search in, so
                                                                 ' the view combo is usable only in that mode.
                                                                 Me.CmbContactsView.Enabled = Me.CmbContactsSearchIn.SelectedIndex = SEARCH_IN_SPECIFIC_VIEW
                                                             End Sub
        AddHandler CmbCompaniesSearchIn.SelectedIndexChanged, Sub()
                                                                  Me.CmbCompaniesView.Enabled = Me.CmbCompaniesSearchIn.SelectedIndex = SEARCH_IN_SPECIFIC_VIEW
                                                              End Sub


        ' Handlers for the same event run in the order attached, so the enabled state is set
        ' before the title changes; the title reflects whichever search-in combo changed last.
        AddHandler CmbContactsSearchIn.SelectedIndexChanged, New EventHandler(AddressOf SearchInChanged)
        AddHandler CmbCompaniesSearchIn.SelectedIndexChanged, New EventHandler(AddressOf SearchInChanged)

        Me.EntityPanelPool = EntityPanelPool
        Me.CmbContactsSearchIn.Items.Add(CommonLanguage.QuickSearchCompleteAddressbook)
        Me.CmbContactsSearchIn.Items.Add(CommonLanguage.QuickSearchSpecificView)
        Me.CmbCompaniesSearchIn.Items.Add(CommonLanguage.QuickSearchCompleteAddressbook)
        Me.CmbCompaniesSearchIn.Items.Add(CommonLanguage.QuickSearchSpecificView)
        ' Going from -1 to 0 raises SelectedIndexChanged, so the handlers above already set the
        ' title and disable the view combos.
        Me.CmbContactsSearchIn.SelectedIndex = SEARCH_IN_COMPLETE_ADDRESSBOOK
        Me.CmbCompaniesSearchIn.SelectedIndex = SEARCH_IN_COMPLETE_ADDRESSBOOK
        Select Case True
            Case TypeOf entityList Is PanContactList
                ' Opening from a contact list searches inside that list by default; selecting the
                ' tab also raises SearchTabChanged when the tab actually changes.
                Me.CmbContactsSearchIn.SelectedIndex = SEARCH_IN_SPECIFIC_VIEW
                Me.TabSearch.SelectedTab = Me.TabSearchContacts
            Case TypeOf entityList Is PanCompanyList
                Me.CmbCompaniesSearchIn.SelectedIndex = SEARCH_IN_SPECIFIC_VIEW
                Me.TabSearch.SelectedTab = Me.TabSearchCompanies
        End Select

        ' The list passed in is also the default entry of its type's view combo; the other combo
        ' gets no match and falls back to its first entry.
        FillViewsCombobox(Of PanContactList)(CmbContactsView, entityList)
        FillViewsCombobox(Of PanCompanyList)(CmbCompaniesView, entityList)
        ' The Integer count converts to Boolean, so zero lists of a type disables that search-in
        ' combo and keeps it on the complete address book.
        Me.CmbContactsSearchIn.Enabled = Me.CmbContactsView.Items.Count
        Me.CmbCompaniesSearchIn.Enabled = Me.CmbCompaniesView.Items.Count


        If Me.TabSearch.SelectedTab Is Me.TabSearchContacts Then
            Me.ActiveControl = Me.TxtContactsFirstname
        ElseIf Me.TabSearch.SelectedTab Is Me.TabSearchCompanies Then
            Me.ActiveControl = Me.TxtCompanyName
        End If


    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Fills the views combobox with the views
    ''' </summary>
    ''' <param name="cmb">The combobox</param>
    ''' <param name="defaultView">The default selected view</param>
    Private Sub FillViewsCombobox(Of T As IEntityList)(ByVal cmb As ImageComboBox, ByVal defaultView As Panels.PanBase)
        cmb.Items.Clear()
        ' Only lists of type T are offered, sorted by their caption, so the combo order is
        ' alphabetical rather than pool order.
        Dim pools = (From ep In EntityPanelPool.GetAllLists() Where TypeOf ep Is T).OrderBy(Function(ep As Panels.PanBase) ep.Text)
        Dim i As Integer = 0
        Dim selectedIndex As Integer = -1
        ' Stays -1 when there are no lists, which leaves the combo with no selection; otherwise
        ' the first entry is the fallback.
        If pools.Any Then selectedIndex = 0

        For Each pool In pools
            cmb.ImageList.Images.Add(pool.Icon)
            Dim cbi As New ComboBoxImageItem(pool.Text, i, pool.Text)
            cbi.Tag = pool
            cmb.Items.Add(cbi)

            ' Reference comparison: with captions A, B, C and defaultView being the B list,
            ' selectedIndex ends as 1.
            If defaultView Is pool Then selectedIndex = i
            i += 1
        Next
        cmb.SelectedIndex = selectedIndex

    End Sub


    ''' <summary>
    ''' Toggles the title depending whether searching in global or view
    ''' </summary>
    Private Sub SearchInChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' Only the sender's index counts, so SearchTabChanged passes the active tab's combo to
        ' resync the title after a tab switch.
        If CType(sender, ComboBox).SelectedIndex = SEARCH_IN_COMPLETE_ADDRESSBOOK Then
            Me.Text = String.Format(CommonLanguage.QuickSearchFormTitle, CommonLanguage.QuickSearchGlobal)
        Else
            Me.Text = String.Format(CommonLanguage.QuickSearchFormTitle, CommonLanguage.QuickSearchView)
        End If
    End Sub

    ''' <summary>
    ''' Toggles the title depending on the selected tab and the selected searchin combobox item
    ''' </summary>
    Private Sub SearchTabChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabSearch.SelectedIndexChanged
        If Me.TabSearch.SelectedTab Is Me.TabSearchContacts Then
            SearchInChanged(Me.CmbContactsSearchIn, e)
        ElseIf Me.TabSearch.SelectedTab Is Me.TabSearchCompanies Then
            SearchInChanged(Me.CmbCompaniesSearchIn, e)
        End If
    End Sub

    ''' <summary>
    ''' Generates the view with the search results
    ''' </summary>
    Private Sub GenerateView()
        ' The decision uses only the active tab's search-in combo; any other state falls through
        ' to GenerateViewSearch, which then does nothing.
        If (Me.TabSearch.SelectedTab Is Me.TabSearchContacts And Me.CmbContactsSearchIn.SelectedIndex = SEARCH_IN_COMPLETE_ADDRESSBOOK) Or
            (Me.TabSearch.SelectedTab Is Me.TabSearchCompanies And Me.CmbCompaniesSearchIn.SelectedIndex = SEARCH_IN_COMPLETE_ADDRESSBOOK) Then
            GenerateGlobalSearch()
        Else
            GenerateViewSearch()

        End If
    End Sub


#Region "Global"
    ''' <summary>
    ''' Generates the search from all entitys
    ''' </summary>
    Private Sub GenerateGlobalSearch()
        If Me.TabSearch.SelectedTab Is Me.TabSearchContacts Then
            GenerateGlobalContactSearch()
        ElseIf Me.TabSearch.SelectedTab Is Me.TabSearchCompanies Then
            GenerateGlobalCompanySearch()
        End If

    End Sub

    ''' <summary>
    ''' Generates the search in all contacts
    ''' </summary>
    Private Sub GenerateGlobalContactSearch()
        ' Blank text boxes add no criterion, so only filled fields restrict the group; the group
        ' itself is handed to EntityPanelPool.NewEntityList.
        Dim searchGroup As New ContactGroup With {.Name = CommonLanguage.QuickSearchGlobalTitle, .EnableRulesFilter = True}
        Dim manager As New ContactManager()
        Dim l As New List(Of Critirea)



        If Not String.IsNullOrWhiteSpace(Me.TxtContactsFirstname.Text) Then
            Dim c As New Critirea(Of String)() With {.Operator = Operators.Like, .SingleValue = TxtContactsFirstname.Text}
            c.Field(Of Contact, String)(Function(x) x.Firstname)
            l.Add(c)
            searchGroup.Critiria.Add(c)
        End If

        If Not String.IsNullOrWhiteSpace(Me.TxtContactsMiddlename.Text) Then
            Dim c As New Critirea(Of String) With {.Operator = Operators.Like, .SingleValue = Me.TxtContactsMiddlename.Text}
            c.Field(Of Contact, String)(Function(x) x.Middlename)
            l.Add(c)
            searchGroup.Critiria.Add(c)

        End If

        If Not String.IsNullOrWhiteSpace(Me.TxtContactsLastname.Text) Then
            Dim c As New Critirea(Of String) With {
                .Operator = Operators.Like, _
                .SingleValue = TxtContactsLastname.Text
            }
            c.Field(Of Contact, String)(Function(x) x.Lastname)
            l.Add(c)
            searchGroup.Critiria.Add(c)

        End If

        Dim cl = EntityPanelPool.NewEntityList(searchGroup)
        ' Gives result lists the lightning search icon so they stand apart from ordinary lists.
        cl.Icon = Drawing.Icon.FromHandle(My.Resources.BitmapResource.find_lightning.GetHicon)

    End Sub

    ''' <summary>
    ''' Generates the search in all companies
    ''' </summary>
    Private Sub GenerateGlobalCompanySearch()
        Dim manager As New CompanyManager()
        Dim l As New List(Of Critirea)

        ' Each filled field adds one Like criterion on its property, and the collected list is
        ' passed to CompanyManager.GetCompanies for the query.
        If Not String.IsNullOrWhiteSpace(Me.TxtCompanyName.Text) Then
            Dim c As New Critirea(Of String)() With {.Operator = Operators.Like, .SingleValue = TxtCompanyName.Text}
            c.Field(Of Company, String)(Function(x) x.Name)
            l.Add(c)
        End If

        If Not String.IsNullOrWhiteSpace(Me.TxtCompanyBranche.Text) Then
            Dim c As New Critirea(Of String)() With {.Operator = Operators.Like, .SingleValue = TxtCompanyBranche.Text}
            c.Field(Of Company, String)(Function(x) x.Branche)
            l.Add(c)
        End If

        Dim cl = EntityPanelPool.NewEntityList(Of Company)(manager.GetCompanies(l), BLL.Settings.ColumnSettings.CompanyDefaults, CommonLanguage.QuickSearchGlobalTitle)
        cl.Icon = Drawing.Icon.FromHandle(My.Resources.BitmapResource.find_lightning.GetHicon)

    End Sub
#End Region

#Region "ViewSearch"

    ''' <summary>
    ''' Lowers the text, matches its characters literally and turns "%" into the "*" wildcard.
    ''' </summary>
    Private Shared Function ToLikePattern(ByVal input As String) As String
        ' Lowering here and lowering the field before Like makes the match case-insensitive; for
        ' example "Sm%[a" becomes "sm*[[]a", which matches "sm" followed by any text and then the
        ' literal "[a".
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In input.ToLower()
            Select Case ch
                ' These characters are Like wildcards or bracket openers, so wrapping each in
                ' brackets makes it match only itself.
                Case "["c, "?"c, "#"c, "*"c
                    sb.Append("["c).Append(ch).Append("]"c)
                ' Lets users type % as the wildcard; without it the pattern must match the whole
                ' field, so "smith" matches "Smith" but not "Smithson".
                Case "%"c
                    sb.Append("*"c)
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function

    Private Sub GenerateViewSearch()
        If Me.TabSearch.SelectedTab Is Me.TabSearchContacts Then
            GenerateContactViewSearch()
        ElseIf Me.TabSearch.SelectedTab Is Me.TabSearchCompanies Then
            GenerateCompanyViewSearch()
        End If
    End Sub

    Private Sub GenerateContactViewSearch()

        ' The view combo's item Tag holds the list object stored by FillViewsCombobox.
        Dim pool As PanContactList = CType(CType(Me.CmbContactsView.SelectedItem, ComboBoxImageItem).Tag, PanContactList)


        ' Filters are chained on the list's already loaded entities, and each filled field narrows
        ' the result further, so all given fields must match.
        Dim query As IEnumerable(Of Contact) = pool.Entities

        If Not String.IsNullOrWhiteSpace(Me.TxtContactsFirstname.Text) Then
            ' Entities with no value in a searched field are excluded rather than passed to
            ' ToLower.
            query = query.Where(Function(x) x.Firstname IsNot Nothing AndAlso _
                     x.Firstname.ToLower() Like ToLikePattern(Me.TxtContactsFirstname.Text))
        End If

        If Not String.IsNullOrWhiteSpace(Me.TxtContactsMiddlename.Text) Then
            query = query.Where(Function(x) x.Middlename IsNot Nothing AndAlso _
                     x.Middlename.ToLower() Like ToLikePattern(Me.TxtContactsMiddlename.Text))
        End If

        If Not String.IsNullOrWhiteSpace(Me.TxtContactsLastname.Text) Then
            query = query.Where(Function(x) x.Lastname IsNot Nothing AndAlso _
                     x.Lastname.ToLower() Like ToLikePattern(Me.TxtContactsLastname.Text))
        End If

        ' ToList runs the deferred Where chain here, while the text boxes still hold the entered
        ' values the lambdas read.
        Dim view = EntityPanelPool.NewEntityList(query.ToList, BLL.Settings.ColumnSettings.ContactDefaults, String.Format(CommonLanguage.QuickSearchViewTitle, pool.Text))
        view.Icon = Drawing.Icon.FromHandle(My.Resources.BitmapResource.find_lightning.GetHicon)
    End Sub

    Private Sub GenerateCompanyViewSearch()

        ' Mirrors the contact view search, with name and branche as the only fields.
        Dim pool As PanCompanyList = CType(CType(Me.CmbCompaniesView.SelectedItem, ComboBoxImageItem).Tag, PanCompanyList)

        Dim query As IEnumerable(Of Company) = pool.Entities()

        If Not String.IsNullOrWhiteSpace(Me.TxtCompanyName.Text) Then
            query = query.Where(Function(x) x.Name IsNot Nothing AndAlso _
                 x.Name.ToLower() Like ToLikePattern(Me.TxtCompanyName.Text))
        End If

        If Not String.IsNullOrWhiteSpace(Me.TxtCompanyBranche.Text) Then
            query = query.Where(Function(x) x.Branche IsNot Nothing AndAlso _
                 x.Branche.ToLower() Like ToLikePattern(Me.TxtCompanyBranche.Text))
        End If

        ' The result title includes the searched list's caption through the QuickSearchViewTitle
        ' format.
        Dim view = EntityPanelPool.NewEntityList(Of Company)(query.ToList, BLL.Settings.ColumnSettings.CompanyDefaults, String.Format(CommonLanguage.QuickSearchViewTitle, pool.Text))
        view.Icon = Drawing.Icon.FromHandle(My.Resources.BitmapResource.find_lightning.GetHicon)
    End Sub
#End Region

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Closes the dialog without searching when it is shown modally.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        ' The result list is created before DialogResult is set, so the dialog closes only after
        ' the search has run.
        GenerateView()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

#End Region

End Class
End Namespace
