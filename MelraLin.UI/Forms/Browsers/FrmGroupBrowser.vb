' Builds the dialog for picking the kind of group to create, then turns the picked entry into a
' new group object. The constructor fills BrowsableItems with one BrowseItem per choice and stores
' a GroupTypes value in each item's Tag. SelectedGroup reads that Tag back from SelectedItem and
' returns a matching Directory, ContactGroup or CompanyGroup. The favorites and birthday choices
' come back as groups with filter rules already set, and the birthday group also has preset
' columns and sorting. GetImageOrDefault supplies each entry's picture from the icon manager.
#Region " Imports  "

Imports MelraLin.BLL
Imports MelraLin.Domain
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports System.ComponentModel
Imports MelraLin.Domain.Query


#End Region

Namespace Forms.Browsers
Public Class FrmGroupBrowser
    Inherits Components.ItemBrowser.FrmBaseBrowser

#Region "Properties"

    ''' <summary>
    ''' Values are only used as BrowseItem tags and Select Case keys, so their numbers matter only
    ''' in being distinct; ContactDirectory and CompanyDirectory have neither a browse item nor a
    ''' Case below.
    ''' </summary>
    Private Enum GroupTypes

        'physical
        Directory = 0
        ContactDirectory = 1
        CompanyDirectory = 2

        'virtual
        ContactGroup = 10
        CompanyGroup = 11

        ContactGroupFavorites = 12
        CompanyGroupFavorites = 13


        ContactBirthdayCalender = 100
    End Enum

    ''' <summary>
    ''' Field initializers run before the constructor body, so this manager already exists when the
    ''' constructor calls GetImageOrDefault.
    ''' </summary>
    Private iconBLL As New BLL.Managers.IconManager()

    ''' <summary>
    ''' Every read builds a fresh, unsaved group from the selected item's tag, so two reads give two
    ''' separate objects and callers should keep the one they use.
    ''' </summary>
    Public ReadOnly Property SelectedGroup() As Domain.Entities.Group
        Get

            Dim result As Domain.Entities.Group = Nothing

            ' This cast works because the constructor stores a GroupTypes value as the Tag of
            ' every item it adds.
            Dim grpType As GroupTypes = CType(Me.SelectedItem.Tag, GroupTypes)

            Select Case grpType
                Case GroupTypes.Directory
                    result = New Directory()

                Case GroupTypes.ContactGroup
                    result = New ContactGroup()

                Case GroupTypes.CompanyGroup
                    result = New CompanyGroup()




                ' A favorites group is a normal ContactGroup whose only rule is IsFavorite EQUALS
                ' True, with EnableRulesFilter set so that rule is applied.
                Case GroupTypes.ContactGroupFavorites
                    Dim newGroup As New ContactGroup

                    Dim favCritirea As New Critirea(Of Boolean)
                    favCritirea.SingleValue = True
                    favCritirea.Operator = Operators.EQUALS
                    favCritirea.Field(Of Domain.Entities.Contact, Boolean)(Function(x) x.IsFavorite)

                    With newGroup
                        .Name = My.Resources.CommonLanguage.GroupBrowserFavoriteContactsName
                        .EnableRulesFilter = True
                        .Critiria.Add(favCritirea)
                        .IconId = BLL.Settings.Configuration.DefaultFavoriteGroupIconId
                    End With
                    result = newGroup


                Case GroupTypes.CompanyGroupFavorites
                    Dim newGroup As New CompanyGroup

                    Dim favCritirea As New Critirea(Of Boolean)
                    favCritirea.SingleValue = True
                    favCritirea.Operator = Operators.EQUALS
                    favCritirea.Field(Of Domain.Entities.Company, Boolean)(Function(x) x.IsFavorite)

                    With newGroup
                        .Name = My.Resources.CommonLanguage.GroupBrowserFavoriteCompaniesName
                        .EnableRulesFilter = True
                        .Critiria.Add(favCritirea)
                        .IconId = BLL.Settings.Configuration.DefaultFavoriteGroupIconId
                    End With
                    result = newGroup

                Case GroupTypes.ContactBirthdayCalender
                    Dim newGroup As New ContactGroup

                    Dim bdayCritirea As New Critirea(Of Integer)
                    ' The criterion is typed Integer because its single value is the number 7,
                    ' while the field it targets is the DateTime Anniversary.
                    bdayCritirea.SingleValue = 7
                    bdayCritirea.Operator = Operators.DATE_COMING
                    bdayCritirea.Field(Of Domain.Entities.Contact, DateTime)(Function(x) x.Anniversary)

                    ' This rule keeps contacts whose BirthDate is not empty, so it needs no value.
                    Dim annivCriteria As New Critirea(Of DateTime)
                    annivCriteria.Operator = Operators.NOT_NULL
                    annivCriteria.Field(Of Domain.Entities.Contact, DateTime)(Function(x) x.BirthDate)

                    With newGroup
                        .Name = My.Resources.CommonLanguage.GroupBrowserBirthdayCalenderName
                        .EnableRulesFilter = True
                        ' The not-empty rule goes into the list before the window rule.
                        .Critiria.Add(annivCriteria)
                        .Critiria.Add(bdayCritirea)
                        .IconId = BLL.Settings.Configuration.DefaultCakeIconId
                        'set default columns
                        .Columns.Add(New EntityColumn(EntityColumns.General_Image, 250))
                        .Columns.Add(New EntityColumn(EntityColumns.Contact_FullName, 80))
                        .Columns.Add(New EntityColumn(EntityColumns.Contact_BirthDate, 120))
                        .Columns.Add(New EntityColumn(EntityColumns.Contact_Anniversary, 120))
                        .Columns.Add(New EntityColumn(EntityColumns.Contact_Email_Address, 200))
                        .Columns.Add(New EntityColumn(EntityColumns.Contact_Phone, 150))
                        .Columns.Add(New EntityColumn(EntityColumns.Contact_Mobile, 150))
                        ' Sorting ascending on Anniversary, the same field the DATE_COMING rule
                        ' checks, with EnableCustomView set so these preset columns are used.
                        .SortColumn = EntityColumns.Contact_Anniversary
                        .SortOrder = System.ComponentModel.ListSortDirection.Ascending
                        .EnableCustomView = True
                    End With
                    result = newGroup
            End Select

            ' Tags with no Case above leave result as Nothing.
            Return result
        End Get
    End Property

#End Region

#Region "Constructor"

    ''' <summary>
    ''' InitializeComponent must run before the items are added, and the order of the Add calls is
    ''' the order the choices are listed.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Each BrowseItem takes a title, a description and a category; the category resources
        ' group the entries as structure, groups and special.
        BrowsableItems.Add(New BrowseItem(My.Resources.CommonLanguage.GroupBrowserDirectoryTitle, My.Resources.CommonLanguage.GroupBrowserDirectoryDescription, My.Resources.CommonLanguage.GroupBrowserCategoryStructure) With {.Image = GetImageOrDefault(BLL.Settings.Configuration.DefaultDirectoryIconId), .Tag = GroupTypes.Directory})



        BrowsableItems.Add(New BrowseItem(My.Resources.CommonLanguage.GroupBrowserContactGroupTitle, My.Resources.CommonLanguage.GroupBrowserContactGroupDescription, My.Resources.CommonLanguage.GroupBrowserCategoryGroups) With {.Image = GetImageOrDefault(BLL.Settings.Configuration.DefaultContactGroupIconId), .Tag = GroupTypes.ContactGroup})
        BrowsableItems.Add(New BrowseItem(My.Resources.CommonLanguage.GroupBrowserCompanyGroupTitle, My.Resources.CommonLanguage.GroupBrowserCompanyGroupDescription, My.Resources.CommonLanguage.GroupBrowserCategoryGroups) With {.Image = GetImageOrDefault(BLL.Settings.Configuration.DefaultCompanyGroupIconId), .Tag = GroupTypes.CompanyGroup})
        BrowsableItems.Add(New BrowseItem(My.Resources.CommonLanguage.GroupBrowserFavoriteContactsTitle, My.Resources.CommonLanguage.GroupBrowserFavoriteContactsDescription, My.Resources.CommonLanguage.GroupBrowserCategoryGroups) With {.Image = GetImageOrDefault(BLL.Settings.Configuration.DefaultFavoriteGroupIconId), .Tag = GroupTypes.ContactGroupFavorites})
        BrowsableItems.Add(New BrowseItem(My.Resources.CommonLanguage.GroupBrowserFavoriteCompaniesTitle, My.Resources.CommonLanguage.GroupBrowserFavoriteCompaniesDescription, My.Resources.CommonLanguage.GroupBrowserCategoryGroups) With {.Image = GetImageOrDefault(BLL.Settings.Configuration.DefaultFavoriteGroupIconId), .Tag = GroupTypes.CompanyGroupFavorites})


        'specials
        BrowsableItems.Add(New BrowseItem(My.Resources.CommonLanguage.GroupBrowserBirthdayCalenderTitle, My.Resources.CommonLanguage.GroupBrowserBirthdayCalenderDescription, My.Resources.CommonLanguage.GroupBrowserCategorySpecial) With {.Image = GetImageOrDefault(BLL.Settings.Configuration.DefaultCakeIconId), .Tag = GroupTypes.ContactBirthdayCalender})
    End Sub

#End Region

    ''' <summary>
    ''' The icon is looked up by id; its Icon image is returned when GetIcon finds one, otherwise
    ''' Nothing, which leaves the BrowseItem without an image.
    ''' </summary>
    Private Function GetImageOrDefault(ByVal iconId As Integer) As Image
        Dim image As Image = Nothing
        If iconBLL.GetIcon(iconId) IsNot Nothing Then
            image = iconBLL.GetIcon(iconId).Icon
        Else
            image = Nothing
        End If
        Return image
    End Function

End Class
End Namespace
