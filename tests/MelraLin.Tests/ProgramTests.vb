Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Reflection
Imports MelraLin.BLL.Managers
Imports MelraLin.UI
Imports MelraLin.UI.Controls.ContextMenus
Imports Xunit

''' <summary>
''' The program (MelraLin.UI): its start-up, the main window and the address book's own jobs. Runs under
''' xvfb; the open book's path is global, so it joins "AddressBookFile".
''' </summary>
<Collection("AddressBookFile")>
Public Class ProgramTests

    ''' <summary>
    ''' A new empty folder under the temp folder on each call.
    ''' </summary>
    Private Shared Function TempDir() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "melralin-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>My.Application of the program (a Friend member), reached by reflection.</summary>
    Private Shared Function App() As Object
        ' MyProject and its Application property are not public, so both are reached by
        ' reflection.
        Dim t = GetType(AddressBook).Assembly.GetType("MelraLin.UI.My.MyProject")
        Return t.GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
    End Function

    ''' <summary>Runs the program's start-up handler with the given switches, on a clean data folder.</summary>
    Private Shared Function StartUp(ParamArray args As String()) As Object
        ' The data folder lies below XDG_DATA_HOME, so each start gets a new, empty data folder.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", TempDir())
        Dim a = App()
        ' Each test starts the program anew on the same My.Application.
        a.AvailableCommandLineParams.Clear()
        ' Clears a book path left by an earlier test's -L switch.
        a.AddressbookLocation = Nothing
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' The switches are parsed first and then the start-up handler runs with the same arguments
        ' and no sender.
        a.GetType().GetMethod("CommandLineParser", flags).Invoke(a, {New ReadOnlyCollection(Of String)(args)})
        a.GetType().GetMethod("MyApplication_Startup", flags).Invoke(a, {Nothing, New ApplicationServices.StartupEventArgs(New ReadOnlyCollection(Of String)(args))})
        Return a
    End Function

    ''' <summary>Shows the main window; a timer runs answer on each open form until the window is shown.</summary>
    Private Shared Function RunMain(answer As Action(Of Form), shown As Action(Of Forms.App.FrmMain)) As Forms.App.FrmMain
        Dim frm As New Forms.App.FrmMain
        Dim tmr As New Timer With {.Interval = 200}
        ' Every 200 ms each other top-level form is passed to answer, so a form can be passed
        ' again on later ticks until the main window is shown.
        AddHandler tmr.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.TopLevel AndAlso f IsNot frm).ToList.ForEach(answer)
        ' Close runs inside Shown, so Application.Run returns right after the window has been
        ' shown once.
        AddHandler frm.Shown, Sub()
                                  tmr.Stop()
                                  shown(frm)
                                  MelraLin.UI.Settings.Configuration.ApplicationMessageApplicationExit = False
                                  frm.Close()
                              End Sub
        tmr.Start()
        Application.Run(frm)
        Return frm
    End Function

    Private Shared Sub Click(f As Form, button As String)
        ' Find searches nested controls too; Single needs exactly one button with that name.
        CType(f.Controls.Find(button, True).Single, Button).PerformClick()
    End Sub

    <UiFact>
    Public Sub StartUpOnACleanDataFolderShowsTheMainWindowAfterTheFirstStartWizard()
        Dim a = StartUp("-english")
        Dim dataDir As String = a.DataDir
        Assert.Equal(Path.Combine(Environment.GetEnvironmentVariable("XDG_DATA_HOME"), "Adressen Programma Pro 7"), dataDir)
        Assert.True(File.Exists(Path.Combine(dataDir, "Options.db")))
        Assert.True(Directory.Exists(Path.Combine(dataDir, "User Addressbooks")))
        ' The "-english" switch sets the UI culture.
        Assert.Equal("en", Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName)

        Dim answered As New List(Of String)
        Dim title As String = Nothing
        RunMain(Sub(f)
                    answered.Add(f.GetType.Name)
                    ' The first-start wizard is cancelled; other forms, such as the splash screen,
                    ' are only recorded.
                    If TypeOf f Is Forms.Wizards.FrmWizardFirstStart Then Click(f, "BtnCancel")
                End Sub,
                Sub(m) title = m.Text)

        ' With no book open the title is only the program name; with a book open it holds " - ".
        Assert.Equal("Adressen Programma Pro", title)
        Assert.Contains("FrmSplashScreen", answered)
        Assert.Contains("FrmWizardFirstStart", answered)
        ' The wizard is shown once; the layout was saved at exit.
        Assert.False(MelraLin.UI.Settings.Configuration.ApplicationShowWelcomeWizard)
        Assert.NotEqual(0, MelraLin.UI.Settings.Configuration.ApplicationWidth)

        ' A hidden summary stays hidden over a start and an exit.
        MelraLin.UI.Settings.Configuration.ApplicationSummaryEnabled = False
        ' A second run where nothing is answered; the welcome wizard no longer appears.
        RunMain(Sub(f) Return, Sub(m) Return)
        Assert.False(MelraLin.UI.Settings.Configuration.ApplicationSummaryEnabled)
    End Sub

    Private Shared Sub UseOptions()
        ' A fresh options database, so the recently-opened list starts empty.
        MelraLin.UI.Settings.Connection.DatabaseLocation = Path.Combine(TempDir(), "Options.db")
        MelraLin.UI.Settings.Connection.CheckDatabaseScheme(2)
    End Sub

    Private Shared Function NewBook(book As AddressBook) As String
        Dim file As String = Path.Combine(TempDir(), "book.agg")
        ' NewAddressBook also leaves the new book open.
        book.NewAddressBook(file)
        Return file
    End Function

    <UiFact>
    Public Sub NewBookIsSeededThenOpensClosesAndOpensAgain()
        UseOptions()
        Dim book As New AddressBook, created, opened As Integer
        AddHandler book.AfterNewAddressBookCreated, Sub() created += 1
        AddHandler book.AfterOpenAddressBook, Sub() opened += 1
        Dim file = NewBook(book)

        Assert.Equal(1, created)
        Assert.True(book.IsOpen)
        ' A new book is seeded with 8 icons, 5 groups, two categories and one contact, Cool, who
        ' has one email.
        Assert.Equal(8, New IconManager().GetIconList.Count)
        Assert.Equal(5, New GroupManager().GetGroupList.Count)
        Assert.Equal({"Green", "Red"}, New CategoryManager().GetCategories.Select(Function(c) c.Name).OrderBy(Function(n) n))
        Dim joe = New ContactManager().GetContacts.Single
        Assert.Equal("Cool", joe.Lastname)
        Assert.Single(joe.Emails)

        book.CloseAddressBook()
        Assert.False(book.IsOpen)
        book.openAddressBookAuto(file)
        Assert.True(book.IsOpen)
        book.CloseAddressBook()
        book.openAddressBookAuto(file)
        ' Counted from zero: NewAddressBook raised only the created event, and the two opens give
        ' 2.
        Assert.Equal(2, opened)
        Assert.Equal(file, BLL.Database.Settings.DatabaseLocation)
    End Sub

    <UiFact>
    Public Sub RecentlyOpenedMenuListsTheLastOpenedBookFirstAndOpensTheChosenOne()
        UseOptions()
        Dim book As New AddressBook
        ' Each book is created in its own folder; opening first and then second makes second the
        ' most recent.
        Dim first = NewBook(book), second = NewBook(book)
        book.openAddressBookAuto(first)
        book.openAddressBookAuto(second)

        Dim menu As New ContextMenuRecentlyOpened, chosen As String = Nothing
        AddHandler menu.RecentlyOpenedItemClicked, Sub(s, e) chosen = e.Path
        ' OnDropDownShow fills the menu as it does when it drops down; it is not public, hence the
        ' reflection.
        menu.GetType.GetMethod("OnDropDownShow", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(menu, {EventArgs.Empty})

        ' Most recent first, each with an access-key number, then a separator with empty text and
        ' "Clear list".
        Assert.Equal({"&1 - " & second, "&2 - " & first, "", "Clear list"}, menu.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        ' Item 1 is the first book.
        menu.DropDownItems(1).PerformClick()
        Assert.Equal(first, chosen)
    End Sub

    <UiFact>
    Public Sub OlderBookGivenWithMinusLIsMigratedThroughTheWizardAndOpened()
        Dim old As String = Path.Combine(TempDir(), "old.agg")
        ' An empty file given with -L as the older book to migrate.
        File.WriteAllBytes(old, New Byte() {})
        Dim a = StartUp("-english", "-L", old)
        ' These settings are turned off, so only the migration wizard appears while the main
        ' window starts.
        MelraLin.UI.Settings.Configuration.ApplicationShowWelcomeWizard = False
        MelraLin.UI.Settings.Configuration.ApplicationShowSplashScreen = False
        MelraLin.UI.Settings.Configuration.ApplicationAutoUpdateStartup = False

        Dim backup As String = Nothing, title As String = Nothing
        RunMain(Sub(f)
                    If f.GetType.FullName = "MelraLin.UI.Migration.Forms.Wizards.FrmWizardFirstStart" Then
                        ' BackupPath is read late-bound on the wizard; Next runs the migration.
                        backup = CObj(f).BackupPath
                        Click(f, "BtnNext")
                    End If
                End Sub,
                Sub(m) title = m.Text)

        ' The backup copies the empty original, so its length is 0.
        Assert.True(File.Exists(backup))
        Assert.Equal(0, New FileInfo(backup).Length)
        Assert.Contains(" - ", title)
        ' CheckDatabaseVersion reads the current location, which is pointed at the migrated file
        ' first.
        BLL.Database.Settings.DatabaseLocation = old
        Assert.Equal(0, BLL.Database.Settings.CheckDatabaseVersion())
        ' The migrated book is the only entry in the recently-opened list.
        Assert.Equal({old}, MelraLin.UI.Settings.RecentlyOpened.getPaths(MelraLin.UI.Settings.RecentlyOpened.LastOpendTypes.Database))

        ' A migration cancelled in its wizard leaves no book open.
        File.WriteAllBytes(old, New Byte() {})
        ' Enabled at creation; every tick cancels the migration wizard.
        Using t As New Timer With {.Interval = 200, .Enabled = True}
            AddHandler t.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.FullName = "MelraLin.UI.Migration.Forms.Wizards.FrmWizardFirstStart").ToList.ForEach(Sub(f) Click(f, "BtnCancel"))
            Call New Migration.MigrationController With {.Path = old}.Migrate()
        End Using
        Assert.False(BLL.Database.Settings.IsOpen)
    End Sub

End Class
