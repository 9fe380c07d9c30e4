Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module CommonLanguage

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.CommonLanguage", GetType(CommonLanguage).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property AboutTitle() As String
            Get
                Return ResourceManager.GetString("AboutTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AboutVersion() As String
            Get
                Return ResourceManager.GetString("AboutVersion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddCategoryBoxDefault() As String
            Get
                Return ResourceManager.GetString("AddCategoryBoxDefault", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddCategoryBoxMessage() As String
            Get
                Return ResourceManager.GetString("AddCategoryBoxMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddCategoryBoxTitle() As String
            Get
                Return ResourceManager.GetString("AddCategoryBoxTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddIconBoxDefault() As String
            Get
                Return ResourceManager.GetString("AddIconBoxDefault", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddIconBoxMessage() As String
            Get
                Return ResourceManager.GetString("AddIconBoxMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddIconBoxTitle() As String
            Get
                Return ResourceManager.GetString("AddIconBoxTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddNewEmailDefault() As String
            Get
                Return ResourceManager.GetString("AddNewEmailDefault", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddNewEmailPrompt() As String
            Get
                Return ResourceManager.GetString("AddNewEmailPrompt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddNewEmailTitle() As String
            Get
                Return ResourceManager.GetString("AddNewEmailTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddNewGroupDefaultName() As String
            Get
                Return ResourceManager.GetString("AddNewGroupDefaultName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddNewGroupPrompt() As String
            Get
                Return ResourceManager.GetString("AddNewGroupPrompt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddNewGroupTitle() As String
            Get
                Return ResourceManager.GetString("AddNewGroupTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddNewViewDefaultName() As String
            Get
                Return ResourceManager.GetString("AddNewViewDefaultName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddNewViewPrompt() As String
            Get
                Return ResourceManager.GetString("AddNewViewPrompt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddNewViewTitle() As String
            Get
                Return ResourceManager.GetString("AddNewViewTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddressbookBrowseFileString() As String
            Get
                Return ResourceManager.GetString("AddressbookBrowseFileString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddressbookBrowseNewTitle() As String
            Get
                Return ResourceManager.GetString("AddressbookBrowseNewTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddressbookBrowseOpenTitle() As String
            Get
                Return ResourceManager.GetString("AddressbookBrowseOpenTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddressbookCopy() As String
            Get
                Return ResourceManager.GetString("AddressbookCopy", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddressbookCopyError() As String
            Get
                Return ResourceManager.GetString("AddressbookCopyError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddressbookCopyFinished() As String
            Get
                Return ResourceManager.GetString("AddressbookCopyFinished", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddressbookOpenAccessDeniedFile() As String
            Get
                Return ResourceManager.GetString("AddressbookOpenAccessDeniedFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddressbookOpenAccessDeniedFolder() As String
            Get
                Return ResourceManager.GetString("AddressbookOpenAccessDeniedFolder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddressbookOpenFileProcessInUse() As String
            Get
                Return ResourceManager.GetString("AddressbookOpenFileProcessInUse", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddressbookOpenNotFound() As String
            Get
                Return ResourceManager.GetString("AddressbookOpenNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddressbookOpenReadOnly() As String
            Get
                Return ResourceManager.GetString("AddressbookOpenReadOnly", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddTagBoxDefault() As String
            Get
                Return ResourceManager.GetString("AddTagBoxDefault", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddTagBoxMessage() As String
            Get
                Return ResourceManager.GetString("AddTagBoxMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddTagBoxTitle() As String
            Get
                Return ResourceManager.GetString("AddTagBoxTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddViewExisting() As String
            Get
                Return ResourceManager.GetString("AddViewExisting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddViewNew() As String
            Get
                Return ResourceManager.GetString("AddViewNew", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdateBalloonText() As String
            Get
                Return ResourceManager.GetString("AutoUpdateBalloonText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdateDownloadAborted() As String
            Get
                Return ResourceManager.GetString("AutoUpdateDownloadAborted", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdateErrorDownloading() As String
            Get
                Return ResourceManager.GetString("AutoUpdateErrorDownloading", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdateErrorDownloadingUpdate() As String
            Get
                Return ResourceManager.GetString("AutoUpdateErrorDownloadingUpdate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdateExecuteUpdate() As String
            Get
                Return ResourceManager.GetString("AutoUpdateExecuteUpdate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdateMostRecentVersion() As String
            Get
                Return ResourceManager.GetString("AutoUpdateMostRecentVersion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdateNoChangelog() As String
            Get
                Return ResourceManager.GetString("AutoUpdateNoChangelog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AutoUpdateProgressString() As String
            Get
                Return ResourceManager.GetString("AutoUpdateProgressString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BoolNo() As String
            Get
                Return ResourceManager.GetString("BoolNo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BoolYes() As String
            Get
                Return ResourceManager.GetString("BoolYes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Category() As String
            Get
                Return ResourceManager.GetString("Category", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CategoryDefaultGreen() As String
            Get
                Return ResourceManager.GetString("CategoryDefaultGreen", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CategoryDefaultRed() As String
            Get
                Return ResourceManager.GetString("CategoryDefaultRed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColumnSettingsReset() As String
            Get
                Return ResourceManager.GetString("ColumnSettingsReset", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DatabaseSettingsDefragComplete() As String
            Get
                Return ResourceManager.GetString("DatabaseSettingsDefragComplete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DatabaseSettingsLogoToBig() As String
            Get
                Return ResourceManager.GetString("DatabaseSettingsLogoToBig", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DateControlInvalidDescription() As String
            Get
                Return ResourceManager.GetString("DateControlInvalidDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DateControlInvalidTitle() As String
            Get
                Return ResourceManager.GetString("DateControlInvalidTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DebugCurrentCommandlineParams() As String
            Get
                Return ResourceManager.GetString("DebugCurrentCommandlineParams", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DebugForceWelcomeWizard() As String
            Get
                Return ResourceManager.GetString("DebugForceWelcomeWizard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DefaultBirthDayIconString() As String
            Get
                Return ResourceManager.GetString("DefaultBirthDayIconString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DefaultCompanyGroupIconString() As String
            Get
                Return ResourceManager.GetString("DefaultCompanyGroupIconString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DefaultContactGroupIconString() As String
            Get
                Return ResourceManager.GetString("DefaultContactGroupIconString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DefaultDirectoryIconString() As String
            Get
                Return ResourceManager.GetString("DefaultDirectoryIconString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DefaultFavoriteIconString() As String
            Get
                Return ResourceManager.GetString("DefaultFavoriteIconString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DefaultTitles() As String
            Get
                Return ResourceManager.GetString("DefaultTitles", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeleteCategoryConfirm() As String
            Get
                Return ResourceManager.GetString("DeleteCategoryConfirm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeleteGroupConfirmation() As String
            Get
                Return ResourceManager.GetString("DeleteGroupConfirmation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeleteGroupHasChilds() As String
            Get
                Return ResourceManager.GetString("DeleteGroupHasChilds", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeleteIconConfirm() As String
            Get
                Return ResourceManager.GetString("DeleteIconConfirm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeleteTagConfirm() As String
            Get
                Return ResourceManager.GetString("DeleteTagConfirm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmployeeTabPageEdit() As String
            Get
                Return ResourceManager.GetString("EmployeeTabPageEdit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmplyeeEditorNoContactSelected() As String
            Get
                Return ResourceManager.GetString("EmplyeeEditorNoContactSelected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmplyeeTabSendMailCompany() As String
            Get
                Return ResourceManager.GetString("EmplyeeTabSendMailCompany", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmplyeeTabSendMailEmployee() As String
            Get
                Return ResourceManager.GetString("EmplyeeTabSendMailEmployee", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EntityBaseFormClone() As String
            Get
                Return ResourceManager.GetString("EntityBaseFormClone", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EntityBaseFormTitle() As String
            Get
                Return ResourceManager.GetString("EntityBaseFormTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EntityBaseFormTitleNew() As String
            Get
                Return ResourceManager.GetString("EntityBaseFormTitleNew", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EntityBrowserAddressDescription() As String
            Get
                Return ResourceManager.GetString("EntityBrowserAddressDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EntityBrowserCategoryEntities() As String
            Get
                Return ResourceManager.GetString("EntityBrowserCategoryEntities", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EntityBrowserCategoryOther() As String
            Get
                Return ResourceManager.GetString("EntityBrowserCategoryOther", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EntityBrowserCompanyDescription() As String
            Get
                Return ResourceManager.GetString("EntityBrowserCompanyDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EntityBrowserContactDescription() As String
            Get
                Return ResourceManager.GetString("EntityBrowserContactDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EntityBrowserPictureDescription() As String
            Get
                Return ResourceManager.GetString("EntityBrowserPictureDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EntityBrowserTitle() As String
            Get
                Return ResourceManager.GetString("EntityBrowserTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EntityPanelContextMenuClose() As String
            Get
                Return ResourceManager.GetString("EntityPanelContextMenuClose", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EntityPanelContextMenuCloseAllButMe() As String
            Get
                Return ResourceManager.GetString("EntityPanelContextMenuCloseAllButMe", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EntityPanelContextMenuRefresh() As String
            Get
                Return ResourceManager.GetString("EntityPanelContextMenuRefresh", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ExitApplication() As String
            Get
                Return ResourceManager.GetString("ExitApplication", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ExportButton() As String
            Get
                Return ResourceManager.GetString("ExportButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property General() As String
            Get
                Return ResourceManager.GetString("General", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserBirthdayCalenderDescription() As String
            Get
                Return ResourceManager.GetString("GroupBrowserBirthdayCalenderDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserBirthdayCalenderName() As String
            Get
                Return ResourceManager.GetString("GroupBrowserBirthdayCalenderName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserBirthdayCalenderTitle() As String
            Get
                Return ResourceManager.GetString("GroupBrowserBirthdayCalenderTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserCategoryGroups() As String
            Get
                Return ResourceManager.GetString("GroupBrowserCategoryGroups", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserCategorySpecial() As String
            Get
                Return ResourceManager.GetString("GroupBrowserCategorySpecial", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserCategoryStructure() As String
            Get
                Return ResourceManager.GetString("GroupBrowserCategoryStructure", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserCompanyGroupDescription() As String
            Get
                Return ResourceManager.GetString("GroupBrowserCompanyGroupDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserCompanyGroupTitle() As String
            Get
                Return ResourceManager.GetString("GroupBrowserCompanyGroupTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserContactGroupDescription() As String
            Get
                Return ResourceManager.GetString("GroupBrowserContactGroupDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserContactGroupTitle() As String
            Get
                Return ResourceManager.GetString("GroupBrowserContactGroupTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserDirectoryDescription() As String
            Get
                Return ResourceManager.GetString("GroupBrowserDirectoryDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserDirectoryTitle() As String
            Get
                Return ResourceManager.GetString("GroupBrowserDirectoryTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserFavoriteCompaniesDescription() As String
            Get
                Return ResourceManager.GetString("GroupBrowserFavoriteCompaniesDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserFavoriteCompaniesName() As String
            Get
                Return ResourceManager.GetString("GroupBrowserFavoriteCompaniesName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserFavoriteCompaniesTitle() As String
            Get
                Return ResourceManager.GetString("GroupBrowserFavoriteCompaniesTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserFavoriteContactsDescription() As String
            Get
                Return ResourceManager.GetString("GroupBrowserFavoriteContactsDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserFavoriteContactsName() As String
            Get
                Return ResourceManager.GetString("GroupBrowserFavoriteContactsName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupBrowserFavoriteContactsTitle() As String
            Get
                Return ResourceManager.GetString("GroupBrowserFavoriteContactsTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupTreeOpenFolder() As String
            Get
                Return ResourceManager.GetString("GroupTreeOpenFolder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GroupTreeOpenGroup() As String
            Get
                Return ResourceManager.GetString("GroupTreeOpenGroup", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IconsImageChangeToLarge() As String
            Get
                Return ResourceManager.GetString("IconsImageChangeToLarge", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IntegrityCheckTitle() As String
            Get
                Return ResourceManager.GetString("IntegrityCheckTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property JobEditorNoCompanySelected() As String
            Get
                Return ResourceManager.GetString("JobEditorNoCompanySelected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MainFormTitleDebug() As String
            Get
                Return ResourceManager.GetString("MainFormTitleDebug", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MassMailOpenDefaultMailAppError() As String
            Get
                Return ResourceManager.GetString("MassMailOpenDefaultMailAppError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MassMailOpenNoAddressesFound() As String
            Get
                Return ResourceManager.GetString("MassMailOpenNoAddressesFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuViewNoWindowsPresent() As String
            Get
                Return ResourceManager.GetString("MenuViewNoWindowsPresent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageMigrationFailed() As String
            Get
                Return ResourceManager.GetString("MessageMigrationFailed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageBoxError() As String
            Get
                Return ResourceManager.GetString("MessageBoxError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageBoxMessage() As String
            Get
                Return ResourceManager.GetString("MessageBoxMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageBoxQuestion() As String
            Get
                Return ResourceManager.GetString("MessageBoxQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageBoxWarning() As String
            Get
                Return ResourceManager.GetString("MessageBoxWarning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageDebugDeleteOptionsOnStartFailed() As String
            Get
                Return ResourceManager.GetString("MessageDebugDeleteOptionsOnStartFailed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageOptioneFileAccessDenied() As String
            Get
                Return ResourceManager.GetString("MessageOptioneFileAccessDenied", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageOptionFIleProcessInUse() As String
            Get
                Return ResourceManager.GetString("MessageOptionFIleProcessInUse", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageOptionsFileException() As String
            Get
                Return ResourceManager.GetString("MessageOptionsFileException", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookAlreadyExists() As String
            Get
                Return ResourceManager.GetString("NewAddressbookAlreadyExists", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookCakeIconName() As String
            Get
                Return ResourceManager.GetString("NewAddressbookCakeIconName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookCompanyFolder() As String
            Get
                Return ResourceManager.GetString("NewAddressbookCompanyFolder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookCompanyFolderIconName() As String
            Get
                Return ResourceManager.GetString("NewAddressbookCompanyFolderIconName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookCompanyIconName() As String
            Get
                Return ResourceManager.GetString("NewAddressbookCompanyIconName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookCompanyRoot() As String
            Get
                Return ResourceManager.GetString("NewAddressbookCompanyRoot", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookContactFolder() As String
            Get
                Return ResourceManager.GetString("NewAddressbookContactFolder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookContactFolderIconName() As String
            Get
                Return ResourceManager.GetString("NewAddressbookContactFolderIconName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookContactIconName() As String
            Get
                Return ResourceManager.GetString("NewAddressbookContactIconName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookContactRoot() As String
            Get
                Return ResourceManager.GetString("NewAddressbookContactRoot", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookDefaultContactFirstname() As String
            Get
                Return ResourceManager.GetString("NewAddressbookDefaultContactFirstname", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookDefaultContactLastname() As String
            Get
                Return ResourceManager.GetString("NewAddressbookDefaultContactLastname", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookDefaultContactMiddlename() As String
            Get
                Return ResourceManager.GetString("NewAddressbookDefaultContactMiddlename", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookDefaultContactWebsite() As String
            Get
                Return ResourceManager.GetString("NewAddressbookDefaultContactWebsite", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookDefaultEmailAddress() As String
            Get
                Return ResourceManager.GetString("NewAddressbookDefaultEmailAddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookDefaultEmailDescription() As String
            Get
                Return ResourceManager.GetString("NewAddressbookDefaultEmailDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookErrorCreating() As String
            Get
                Return ResourceManager.GetString("NewAddressbookErrorCreating", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookFavoriteIconName() As String
            Get
                Return ResourceManager.GetString("NewAddressbookFavoriteIconName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookFilename() As String
            Get
                Return ResourceManager.GetString("NewAddressbookFilename", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookFolderIconName() As String
            Get
                Return ResourceManager.GetString("NewAddressbookFolderIconName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookName() As String
            Get
                Return ResourceManager.GetString("NewAddressbookName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookProgressDiscAddingCategories() As String
            Get
                Return ResourceManager.GetString("NewAddressbookProgressDiscAddingCategories", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookProgressDiscAddingContact() As String
            Get
                Return ResourceManager.GetString("NewAddressbookProgressDiscAddingContact", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookProgressDiscAddingGroups() As String
            Get
                Return ResourceManager.GetString("NewAddressbookProgressDiscAddingGroups", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookProgressDiscAddingIcons() As String
            Get
                Return ResourceManager.GetString("NewAddressbookProgressDiscAddingIcons", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookProgressDiscCreating() As String
            Get
                Return ResourceManager.GetString("NewAddressbookProgressDiscCreating", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookProgressDiscFinished() As String
            Get
                Return ResourceManager.GetString("NewAddressbookProgressDiscFinished", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookProgressTitle() As String
            Get
                Return ResourceManager.GetString("NewAddressbookProgressTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookRoot() As String
            Get
                Return ResourceManager.GetString("NewAddressbookRoot", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewAddressbookRootIconName() As String
            Get
                Return ResourceManager.GetString("NewAddressbookRootIconName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewCompanyAddJobMsg() As String
            Get
                Return ResourceManager.GetString("NewCompanyAddJobMsg", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewContactAddJobMsg() As String
            Get
                Return ResourceManager.GetString("NewContactAddJobMsg", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenAddressbookVersionToNew() As String
            Get
                Return ResourceManager.GetString("OpenAddressbookVersionToNew", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenAddressbookVersionToOld() As String
            Get
                Return ResourceManager.GetString("OpenAddressbookVersionToOld", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpeningEntityNoLongerExists() As String
            Get
                Return ResourceManager.GetString("OpeningEntityNoLongerExists", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenPictureInEditor() As String
            Get
                Return ResourceManager.GetString("OpenPictureInEditor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ParameterSetDateBetweenEmpty() As String
            Get
                Return ResourceManager.GetString("ParameterSetDateBetweenEmpty", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ParameterSetGeneralEnterStringValue() As String
            Get
                Return ResourceManager.GetString("ParameterSetGeneralEnterStringValue", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ParameterSetGeneralLowGtHigher() As String
            Get
                Return ResourceManager.GetString("ParameterSetGeneralLowGtHigher", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ParameterSetStringSetEmpty() As String
            Get
                Return ResourceManager.GetString("ParameterSetStringSetEmpty", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PictureEditorNoImageFoundOnClipboard() As String
            Get
                Return ResourceManager.GetString("PictureEditorNoImageFoundOnClipboard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Property_Comingdays() As String
            Get
                Return ResourceManager.GetString("Property_Comingdays", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Property_Days() As String
            Get
                Return ResourceManager.GetString("Property_Days", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Property_HigherLimit() As String
            Get
                Return ResourceManager.GetString("Property_HigherLimit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Property_LowerLimit() As String
            Get
                Return ResourceManager.GetString("Property_LowerLimit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Property_Pastdays() As String
            Get
                Return ResourceManager.GetString("Property_Pastdays", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Property_Value() As String
            Get
                Return ResourceManager.GetString("Property_Value", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Property_Values() As String
            Get
                Return ResourceManager.GetString("Property_Values", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QueryDateDays() As String
            Get
                Return ResourceManager.GetString("QueryDateDays", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QueryDateGeneral() As String
            Get
                Return ResourceManager.GetString("QueryDateGeneral", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QueryIntegerGeneral() As String
            Get
                Return ResourceManager.GetString("QueryIntegerGeneral", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QueryStringGeneral() As String
            Get
                Return ResourceManager.GetString("QueryStringGeneral", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QueryStringIn() As String
            Get
                Return ResourceManager.GetString("QueryStringIn", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QueryStringLike() As String
            Get
                Return ResourceManager.GetString("QueryStringLike", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QuickSearchCompleteAddressbook() As String
            Get
                Return ResourceManager.GetString("QuickSearchCompleteAddressbook", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QuickSearchFormTitle() As String
            Get
                Return ResourceManager.GetString("QuickSearchFormTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QuickSearchGlobal() As String
            Get
                Return ResourceManager.GetString("QuickSearchGlobal", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QuickSearchGlobalTitle() As String
            Get
                Return ResourceManager.GetString("QuickSearchGlobalTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QuickSearchSpecificView() As String
            Get
                Return ResourceManager.GetString("QuickSearchSpecificView", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QuickSearchView() As String
            Get
                Return ResourceManager.GetString("QuickSearchView", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QuickSearchViewTitle() As String
            Get
                Return ResourceManager.GetString("QuickSearchViewTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RecentlyOpenedDeleteAll() As String
            Get
                Return ResourceManager.GetString("RecentlyOpenedDeleteAll", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RecentlyOpenedDeleteAllConfirm() As String
            Get
                Return ResourceManager.GetString("RecentlyOpenedDeleteAllConfirm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RecentlyOpenedNone() As String
            Get
                Return ResourceManager.GetString("RecentlyOpenedNone", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SaveEmailNoEmail() As String
            Get
                Return ResourceManager.GetString("SaveEmailNoEmail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SaveGroupViewNocColumns() As String
            Get
                Return ResourceManager.GetString("SaveGroupViewNocColumns", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SaveGroupViewNoSortColumn() As String
            Get
                Return ResourceManager.GetString("SaveGroupViewNoSortColumn", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SaveJobNoCompany() As String
            Get
                Return ResourceManager.GetString("SaveJobNoCompany", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SaveJobNoContact() As String
            Get
                Return ResourceManager.GetString("SaveJobNoContact", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SaveJobNoTitle() As String
            Get
                Return ResourceManager.GetString("SaveJobNoTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SavePictureNoName() As String
            Get
                Return ResourceManager.GetString("SavePictureNoName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SavePictureNoPicture() As String
            Get
                Return ResourceManager.GetString("SavePictureNoPicture", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StartCntrDownDebug() As String
            Get
                Return ResourceManager.GetString("StartCntrDownDebug", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TagEditorAddTagEmpty() As String
            Get
                Return ResourceManager.GetString("TagEditorAddTagEmpty", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TagEditorAddTagExists() As String
            Get
                Return ResourceManager.GetString("TagEditorAddTagExists", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Tags() As String
            Get
                Return ResourceManager.GetString("Tags", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TagsContextMenuAddTags() As String
            Get
                Return ResourceManager.GetString("TagsContextMenuAddTags", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TagsContextMenuNoItems() As String
            Get
                Return ResourceManager.GetString("TagsContextMenuNoItems", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TagsContextMenuRemoveAllTags() As String
            Get
                Return ResourceManager.GetString("TagsContextMenuRemoveAllTags", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolStripButtonExportToolTipText() As String
            Get
                Return ResourceManager.GetString("ToolStripButtonExportToolTipText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolStripButtonMassMailToolTipText() As String
            Get
                Return ResourceManager.GetString("ToolStripButtonMassMailToolTipText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolStripButtonNewAddressToolTipText() As String
            Get
                Return ResourceManager.GetString("ToolStripButtonNewAddressToolTipText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolStripButtonNewCompanyToolTipText() As String
            Get
                Return ResourceManager.GetString("ToolStripButtonNewCompanyToolTipText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolStripButtonNewContactToolTipText() As String
            Get
                Return ResourceManager.GetString("ToolStripButtonNewContactToolTipText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolStripButtonNewEntityToolTipText() As String
            Get
                Return ResourceManager.GetString("ToolStripButtonNewEntityToolTipText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolStripButtonNewPictureToolTipText() As String
            Get
                Return ResourceManager.GetString("ToolStripButtonNewPictureToolTipText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToolStripButtonPrintToolTipText() As String
            Get
                Return ResourceManager.GetString("ToolStripButtonPrintToolTipText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UnableToLoadEntity() As String
            Get
                Return ResourceManager.GetString("UnableToLoadEntity", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WelcomeWizardEmptyName() As String
            Get
                Return ResourceManager.GetString("WelcomeWizardEmptyName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WelcomeWizardFinishButton() As String
            Get
                Return ResourceManager.GetString("WelcomeWizardFinishButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WelcomeWizardInvalidLocation() As String
            Get
                Return ResourceManager.GetString("WelcomeWizardInvalidLocation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WelcomeWizardNextButton() As String
            Get
                Return ResourceManager.GetString("WelcomeWizardNextButton", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
