Imports MelraLin.BLL.Managers
Imports MelraLin.BLL
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.ErrorHandling
Imports System.ComponentModel

Public Class AddressBook
#Region "Constants"
    Public Const ADDRESSBOOK_EXTENSION As String = ".agg"
#End Region

#Region "Members"
    Public INVALID_CHAR_LIST As New List(Of Char) From {";"c}
#End Region

#Region "Events"
#Region "Open events"
    ''' <summary>
    ''' Occurs before opening of an addressbook.
    ''' When this event occurs the openAddressBook method doesn't neccessarily blanks the GUI. This has to be done manually.
    ''' </summary>
    ''' <remarks>This event belongs to the OpenAddressBook operation.</remarks>
    Public Event BeforeOpenAddressBook(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Occurs after opening of an addressbook after checking the addressbook path on none nullreference
    ''' and after checking if the database file exists. The path has been set in the database layer when this event occurs.
    ''' </summary>
    ''' <remarks>This event belongs to the OpenAddressBook operation.</remarks>
    Public Event AfterOpenAddressBook(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Occurs before closing of an addressbook, neccessarily when opening a newer version.
    ''' This event occurs before the closing of the <b>open connection</b> with the addressbook at the current path.
    ''' when this event occurs the GUI has to be blanked and the Open Recently opened menu has to be rebuilded.
    ''' </summary>
    ''' <remarks>This event belongs to the CloseAddressBook operation.</remarks>
    Public Event BeforeCloseAddressBook(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Occurs after closing of an addressbook and is called when closing the addressbook manually or when
    ''' opening a newer addressbook.
    ''' This event occurs after the closing of the <b>open connection</b> with the addressbook at the current path.
    ''' when this event occurs the path of the addressbook is set to null so that checking if an addressbook is open is valid.
    ''' when this event occurs if should be checked if the Open Recently opened menu is rebuilded successfully.
    ''' </summary>
    ''' <remarks>This event belongs to the CloseAddressBook operation.</remarks>
    Public Event AfterCloseAddressBook(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Occurs after a new addressbook is created and filled with the default information.
    ''' When subscribing to this event it has to be done before creating a new Addressbook
    ''' </summary>
    ''' <remarks>This event belongs to NewAddressBook operation.</remarks>
    Public Event AfterNewAddressBookCreated(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#Region "Version Conflict events"
    ''' <summary>
    ''' New version ofAddressbook is detected during opening.
    ''' </summary>
    ''' <remarks><see cref="ConversionConflictEventArgs"/></remarks>
    Public Event VersionConflictOpening(ByVal sender As Object, ByVal e As ConversionConflictEventArgs)
#End Region
#End Region

#Region "Exposing events"
    Public Sub OnBeforeOpenAddressBook()
        RaiseEvent BeforeOpenAddressBook(Me, New EventArgs)
    End Sub
    Public Sub OnAfterOpenAddressBook()
        RaiseEvent AfterOpenAddressBook(Me, New EventArgs)
    End Sub
    Public Sub OnBeforeCloseAddressBook()
        RaiseEvent BeforeCloseAddressBook(Me, New EventArgs)
    End Sub
    Public Sub OnAfterCloseAddressBook()
        RaiseEvent AfterCloseAddressBook(Me, New EventArgs)
    End Sub
    Public Sub OnAfterNewAddressBookCreated()
        RaiseEvent AfterNewAddressBookCreated(Me, New EventArgs)
    End Sub
#Region "Exposing conversion conflict events"

    ''' <summary>
    ''' The book is closed before the event, so handlers start with nothing open.
    ''' AddressbookOutdated False means the file is newer than the application.
    ''' </summary>
    Public Sub OnOpenAddressbookToNew(ByVal path As String)
        CloseAddressBook()
        RaiseEvent VersionConflictOpening(Me, New ConversionConflictEventArgs(path) With {.AddressbookOutdated = False})
    End Sub

    ''' <summary>
    ''' AddressbookOutdated True means the file is older than the application.
    ''' </summary>
    Public Sub OnOpenAddressbookToOld(ByVal path As String)
        CloseAddressBook()
        RaiseEvent VersionConflictOpening(Me, New ConversionConflictEventArgs(path) With {.AddressbookOutdated = True})
    End Sub

#End Region
#End Region


#Region "Open Addressbook"
    ''' <summary>
    ''' Indicates if an addressbook is open
    ''' </summary>
    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return Database.Settings.IsOpen()
        End Get
    End Property
    ''' <summary>
    ''' Opens an addressbook by showing the openfiledialog
    ''' </summary>
    Public Sub openAddressBookManual()
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Title = My.Resources.CommonLanguage.AddressbookBrowseOpenTitle
        dlgOpen.Multiselect = False
        dlgOpen.FileName = Nothing
        ' The extension is passed twice: {0} without the dot ("agg") and {1} with it (".agg").
        dlgOpen.Filter = String.Format(My.Resources.CommonLanguage.AddressbookBrowseFileString, ADDRESSBOOK_EXTENSION.Replace(".", Nothing), ADDRESSBOOK_EXTENSION)

        dlgOpen.ShowDialog()
        ' VB treats Nothing as an empty string in this comparison, so a cancelled dialog, which
        ' leaves FileName empty, opens nothing.
        If dlgOpen.FileName.Trim <> Nothing Then
            openAddressBookAuto(dlgOpen.FileName.Trim)
        End If
    End Sub
    ''' <summary>
    ''' Open an Adresbook From the given path
    ''' </summary>
    ''' <param name="Path">Path of the addressbook to open</param>
    Public Sub openAddressBookAuto(ByVal Path As String)
        ' Any open book is closed first, so a path that then fails validation leaves no book open
        ' at all.
        If IsOpen Then
            CloseAddressBook()
        End If

        ' This is raised before the path is validated. Every early exit below leaves subscribers
        ' with BeforeOpenAddressBook and no AfterOpenAddressBook.
        OnBeforeOpenAddressBook()

        If String.IsNullOrWhiteSpace(Path) Then
            MessageBox.Show(My.Resources.CommonLanguage.AddressbookOpenNotFound & ControlChars.NewLine & ControlChars.NewLine + Path, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        ElseIf Not System.IO.File.Exists(Path) Then
            MessageBox.Show(My.Resources.CommonLanguage.AddressbookOpenNotFound & ControlChars.NewLine & ControlChars.NewLine + Path, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            Dim sqlFile As New System.IO.FileInfo(Path)
            ' A read-only file is refused, because the book is opened for writing.
            If sqlFile.IsReadOnly Then
                MessageBox.Show(My.Resources.CommonLanguage.AddressbookOpenReadOnly & ControlChars.NewLine & ControlChars.NewLine + Path, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If


        If FileAccessHelper.ValidFolderPermission(Path) = FileAccessHelper.FilePermissionsResult.NoAccess Then
            MessageBox.Show(My.Resources.CommonLanguage.AddressbookOpenAccessDeniedFolder & ControlChars.NewLine & ControlChars.NewLine + Path, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim filePermissionResult As FileAccessHelper.FilePermissionsResult
        ' Folder access is checked first. The file check then separates a file used by another
        ' process from one this user may not write.
        filePermissionResult = FileAccessHelper.ValidFilePermission(Path)

        If filePermissionResult = FileAccessHelper.FilePermissionsResult.FileInUseByOtherProcess Then
            MessageBox.Show(My.Resources.CommonLanguage.AddressbookOpenFileProcessInUse & ControlChars.NewLine & ControlChars.NewLine + Path, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        ElseIf filePermissionResult = FileAccessHelper.FilePermissionsResult.NoAccess Then
            MessageBox.Show(My.Resources.CommonLanguage.AddressbookOpenAccessDeniedFile & ControlChars.NewLine & ControlChars.NewLine + Path, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' CheckDatabaseVersion takes no path, so the location must be set before it runs.
        Database.Settings.DatabaseLocation = Path

        Dim databaseResult As Integer = Database.Settings.CheckDatabaseVersion()

        ' A negative result means the file is older than the application and a positive one that
        ' it is newer. Only zero continues the open. In both conflict branches
        ' BeforeOpenAddressBook was raised but AfterOpenAddressBook never is.
        If databaseResult < 0 Then
            Dim AddressbookPath As String = Path
            ' The location is cleared before the conflict event. The handler then closes the book
            ' again and raises the close events, so subscribers see no book open.
            Database.Settings.DatabaseLocation = Nothing
            OnOpenAddressbookToOld(AddressbookPath)
            Exit Sub
        ElseIf databaseResult > 0 Then
            Dim AddressbookPath As String = Path
            Database.Settings.DatabaseLocation = Nothing
            OnOpenAddressbookToNew(AddressbookPath)
            Exit Sub
        End If

        ' DatabaseLocation equals Path at this point, so the stored recent entry is the path just
        ' opened.
        If Settings.Configuration.ApplicationStoreRecentlyOpenedAddressbooks Then
            Settings.RecentlyOpened.insertPath(Database.Settings.DatabaseLocation, Settings.RecentlyOpened.LastOpendTypes.Database)
        End If
        OnAfterOpenAddressBook()

    End Sub
#End Region

#Region "Close addressbook"
    ''' <summary>
    ''' Closes current openedaddresbook
    ''' </summary>
    Public Sub CloseAddressBook()
        ' BeforeCloseAddressBook is raised while the location is still set, so handlers can still
        ' reach the open book.
        OnBeforeCloseAddressBook()
        Database.Settings.DatabaseLocation = Nothing
        OnAfterCloseAddressBook()
        ' Collecting, waiting for finalizers and collecting again lets objects queued for
        ' finalization run their finalizers, then reclaims what those finalizers released.
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
        System.GC.Collect()
    End Sub
#End Region

#Region "New addressbook"
    Public Function BrowseNewAddressbook() As String
        Dim dlgSave As New SaveFileDialog

        dlgSave.Title = My.Resources.CommonLanguage.AddressbookBrowseNewTitle
        dlgSave.FileName = Nothing
        dlgSave.Filter = String.Format(My.Resources.CommonLanguage.AddressbookBrowseFileString, ADDRESSBOOK_EXTENSION.Replace(".", Nothing), ADDRESSBOOK_EXTENSION)
        dlgSave.InitialDirectory = My.Application.DefaultAddressbookDir
        dlgSave.ShowDialog()
        ' A cancelled dialog returns Nothing, and NewAddressBook then creates nothing.
        If dlgSave.FileName.Trim <> Nothing Then
            Return dlgSave.FileName.Trim
        Else
            Return Nothing
        End If
    End Function

    Public Sub NewAddressBook()
        Dim path As String = BrowseNewAddressbook()
        NewAddressBook(path)
    End Sub

    Public Sub NewAddressBook(ByVal path As String)
        ' The open book is closed before the path is checked, so cancelling the save dialog still
        ' leaves no book open.
        If IsOpen() Then CloseAddressBook()
        If path <> Nothing Then
            ' Existing files are never overwritten. The new database is only created at a free
            ' path.
            If System.IO.File.Exists(path) Then
                MessageBox.Show(My.Resources.CommonLanguage.NewAddressbookAlreadyExists, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim progressForm As New Components.Forms.Dialogs.FrmSimpleProgessBar
            progressForm.Text = My.Resources.CommonLanguage.NewAddressbookProgressTitle
            progressForm.StartPosition = FormStartPosition.CenterScreen

            ' A fresh worker per call, so the handlers added below never pile up on an older one.
            NewAdressbookBackgroundWorker = New System.ComponentModel.BackgroundWorker
            AddHandler NewAdressbookBackgroundWorker.ProgressChanged, _
                Sub(sender As Object, e As ProgressChangedEventArgs)
                    progressForm.Progress = e.ProgressPercentage
                    progressForm.Description = e.UserState
                End Sub
            AddHandler NewAdressbookBackgroundWorker.RunWorkerCompleted, _
                Sub(sender As Object, e As RunWorkerCompletedEventArgs)
                    ' The worker sets Result to False when creating the file fails and to True
                    ' only after every default is saved. A save that throws shows its error, and
                    ' the form still closes.
                    If e.Error IsNot Nothing Then
                        ErrorLogging.NonCriticalErrorMessageBox(e.Error, e.Error.Message)
                    ElseIf CType(e.Result, Boolean) Then
                        OnAfterNewAddressBookCreated()
                    End If
                    progressForm.Close()
                End Sub

            ' ReportProgress throws InvalidOperationException unless this is True, so it has to be
            ' set before RunWorkerAsync starts the DoWork handler.
            NewAdressbookBackgroundWorker.WorkerReportsProgress = True
            NewAdressbookBackgroundWorker.RunWorkerAsync(path)
            ' RunWorkerAsync is called before ShowDialog. The modal loop then handles
            ' ProgressChanged and RunWorkerCompleted on the UI thread, and ShowDialog returns once
            ' the completed handler closes the form (closed, not disposed, so the window below is
            ' enabled again).
            progressForm.ShowDialog()
            progressForm.Dispose()
        End If
    End Sub

    Public Sub CopyAddressbook()
        Dim dlgSave As New SaveFileDialog

        dlgSave.Title = My.Resources.CommonLanguage.AddressbookCopy
        dlgSave.FileName = Nothing
        dlgSave.Filter = String.Format(My.Resources.CommonLanguage.AddressbookBrowseFileString, ADDRESSBOOK_EXTENSION.Replace(".", Nothing), ADDRESSBOOK_EXTENSION)
        dlgSave.ShowDialog()
        If dlgSave.FileName.Trim <> Nothing Then
            ' File.Copy without the overwrite argument fails on an existing target. This check
            ' only gives a clearer message than the exception would.
            If System.IO.File.Exists(dlgSave.FileName) Then
                MessageBox.Show(My.Resources.CommonLanguage.NewAddressbookAlreadyExists, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Try
                ' The source is the currently open book. With none open the location is Nothing,
                ' File.Copy throws, and the catch below reports it.
                System.IO.File.Copy(Database.Settings.DatabaseLocation, dlgSave.FileName)
            Catch ex As Exception
                MessageBox.Show(String.Format(My.Resources.CommonLanguage.AddressbookCopyError, ex.Message), My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The cursor is reset on the error path too, because Exit Sub skips the reset
                ' after the Try.
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Exit Sub
            End Try
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MessageBox.Show(My.Resources.CommonLanguage.AddressbookCopyFinished, My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#Region "Background Worker"
    ''' <summary>
    ''' Each creation gets a new worker. Its DoWork handler is bound through WithEvents, while the
    ''' progress and completion handlers are added per call in NewAddressBook.
    ''' </summary>
    Private WithEvents NewAdressbookBackgroundWorker As New System.ComponentModel.BackgroundWorker


    ''' <summary>
    ''' Creates new addressbook in a background worker
    ''' </summary>
    Private Sub NewAddressBookBackground(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles NewAdressbookBackgroundWorker.DoWork
        ' This is the path passed to RunWorkerAsync.
        Dim Path As String = e.Argument
        ' The percentages rise 10, 60, 70, 80, 90, 100. The form shows each step's description
        ' from UserState.
        NewAdressbookBackgroundWorker.ReportProgress(10, My.Resources.CommonLanguage.NewAddressbookProgressDiscCreating)
        Try
            ' An IOException from creation gets its own message. Any other exception goes to the
            ' error log box. Both stop the worker with Result False before anything else is
            ' written.
            Database.Settings.CreateDatabase(Path)
        Catch io As IO.IOException
            MessageBox.Show(My.Resources.CommonLanguage.NewAddressbookErrorCreating & ControlChars.NewLine & ControlChars.NewLine + io.Message, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.Result = False
            Exit Sub
        Catch ex As Exception
            ErrorLogging.NonCriticalErrorMessageBox(ex, ex.Message)
            e.Result = False
            Exit Sub
        End Try

        ' The managers below are created without a path, so the location is set here, after the
        ' file exists and before the first Save. The new book stays open once creation finishes.
        Database.Settings.DatabaseLocation = Path

        NewAdressbookBackgroundWorker.ReportProgress(60, My.Resources.CommonLanguage.NewAddressbookProgressDiscAddingIcons)

        Dim ImgManager As New IconManager

        Dim FolderImg As New Icon
        FolderImg.Icon = My.Resources.BitmapResource.folder
        FolderImg.Name = My.Resources.CommonLanguage.NewAddressbookFolderIconName

        Dim RootImg As New Icon
        RootImg.Icon = My.Resources.BitmapResource.book
        RootImg.Name = My.Resources.CommonLanguage.NewAddressbookRootIconName

        Dim ContactImg As New Icon
        ContactImg.Icon = My.Resources.BitmapResource.group
        ContactImg.Name = My.Resources.CommonLanguage.NewAddressbookContactIconName

        Dim CompanyImg As New Icon
        CompanyImg.Icon = My.Resources.BitmapResource.buildings
        CompanyImg.Name = My.Resources.CommonLanguage.NewAddressbookCompanyIconName

        Dim FolderBuildingImg As New Icon
        FolderBuildingImg.Icon = My.Resources.BitmapResource.folder_building
        FolderBuildingImg.Name = My.Resources.CommonLanguage.NewAddressbookCompanyFolderIconName

        Dim FolderUserImg As New Icon
        FolderUserImg.Icon = My.Resources.BitmapResource.folder_user
        FolderUserImg.Name = My.Resources.CommonLanguage.NewAddressbookContactFolderIconName

        Dim CakeImg As New Icon
        CakeImg.Icon = My.Resources.BitmapResource.cake
        CakeImg.Name = My.Resources.CommonLanguage.NewAddressbookCakeIconName

        Dim FavoriteGroupImg As New Icon
        FavoriteGroupImg.Icon = My.Resources.BitmapResource.star_gold
        FavoriteGroupImg.Name = My.Resources.CommonLanguage.NewAddressbookFavoriteIconName

        ImgManager.Save(FolderImg)
        ImgManager.Save(RootImg)
        ImgManager.Save(ContactImg)
        ImgManager.Save(CompanyImg)
        ImgManager.Save(FolderBuildingImg)
        ImgManager.Save(FolderUserImg)
        ImgManager.Save(CakeImg)
        ImgManager.Save(FavoriteGroupImg)

        BLL.Settings.Configuration.AddressbookName = My.Resources.CommonLanguage.NewAddressbookName
        ' These Ids are read after the icons were saved above. Moving these assignments before the
        ' Save calls would read them from unsaved icons.
        BLL.Settings.Configuration.DefaultDirectoryIconId = FolderImg.Id
        BLL.Settings.Configuration.DefaultContactGroupIconId = ContactImg.Id
        BLL.Settings.Configuration.DefaultCompanyGroupIconId = CompanyImg.Id
        BLL.Settings.Configuration.DefaultCakeIconId = CakeImg.Id
        BLL.Settings.Configuration.DefaultFavoriteGroupIconId = FavoriteGroupImg.Id

        NewAdressbookBackgroundWorker.ReportProgress(70, My.Resources.CommonLanguage.NewAddressbookProgressDiscAddingGroups)

        Dim GroupManager As New GroupManager
        Dim Root As New Directory
        Root.Name = My.Resources.CommonLanguage.NewAddressbookRoot
        ' A ParentId of 0 marks the top directory. Each child below takes its parent's Id after
        ' that parent was saved, so parents must be saved before their children.
        Root.ParentId = 0
        Root.IconId = RootImg.Id
        GroupManager.Save(Root)

        Dim ContactRoot As New Directory
        ContactRoot.Name = My.Resources.CommonLanguage.NewAddressbookContactRoot
        ContactRoot.ParentId = Root.Id
        ContactRoot.IconId = FolderUserImg.Id
        GroupManager.Save(ContactRoot)

        Dim CompanyRoot As New Directory
        CompanyRoot.Name = My.Resources.CommonLanguage.NewAddressbookCompanyRoot
        CompanyRoot.ParentId = Root.Id
        CompanyRoot.IconId = FolderBuildingImg.Id
        GroupManager.Save(CompanyRoot)

        Dim ContactFolder As New ContactGroup
        ContactFolder.Name = My.Resources.CommonLanguage.NewAddressbookContactFolder
        ContactFolder.ParentId = ContactRoot.Id
        ContactFolder.IconId = ContactImg.Id
        GroupManager.Save(ContactFolder)

        Dim CompanyFolder As New CompanyGroup
        CompanyFolder.Name = My.Resources.CommonLanguage.NewAddressbookCompanyFolder
        CompanyFolder.ParentId = CompanyRoot.Id
        CompanyFolder.IconId = CompanyImg.Id
        GroupManager.Save(CompanyFolder)

        NewAdressbookBackgroundWorker.ReportProgress(80, My.Resources.CommonLanguage.NewAddressbookProgressDiscAddingContact)

        Dim EmailManager As New EmailManager

        Dim Email As New Email
        Email.Description = My.Resources.CommonLanguage.NewAddressbookDefaultEmailDescription
        Email.Email = My.Resources.CommonLanguage.NewAddressbookDefaultEmailAddress
        ' The email is saved first and only then added to the contact that is saved below.
        EmailManager.Save(Email)

        Dim ContactManager As New ContactManager
        Dim JoeCool As New Contact
        JoeCool.Firstname = My.Resources.CommonLanguage.NewAddressbookDefaultContactFirstname
        JoeCool.Middlename = My.Resources.CommonLanguage.NewAddressbookDefaultContactMiddlename
        JoeCool.Lastname = My.Resources.CommonLanguage.NewAddressbookDefaultContactLastname
        JoeCool.Website = My.Resources.CommonLanguage.NewAddressbookDefaultContactWebsite
        JoeCool.Emails.Add(Email)

        ContactManager.Save(JoeCool)

        NewAdressbookBackgroundWorker.ReportProgress(90, My.Resources.CommonLanguage.NewAddressbookProgressDiscAddingCategories)

        Dim CategoryManager As New CategoryManager
        Dim CategoryRed As New Category
        CategoryRed.Name = My.Resources.CommonLanguage.CategoryDefaultRed
        ' FromArgb(Integer) takes one packed 32-bit ARGB value with alpha in the top byte. An
        ' opaque colour has the top bit set, so it is negative as an Integer.
        CategoryRed.Color = Color.FromArgb(-2199413)
        Dim CategoryGreen As New Category
        CategoryGreen.Name = My.Resources.CommonLanguage.CategoryDefaultGreen
        CategoryGreen.Color = Color.FromArgb(-9260683)

        CategoryManager.Save(CategoryRed)
        CategoryManager.Save(CategoryGreen)

        NewAdressbookBackgroundWorker.ReportProgress(100, My.Resources.CommonLanguage.NewAddressbookProgressDiscFinished)
        e.Result = True
    End Sub
#End Region
#End Region

End Class
