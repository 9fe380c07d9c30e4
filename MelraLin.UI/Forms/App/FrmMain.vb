' Main window of the address-book program. It builds the toolbar, restores the window and dock
' layout from Configuration, docks the tree, category, tag, summary, home and welcome panels, and
' writes that layout back on exit. Opening, creating and closing a book all go through the
' Addressbook object, whose before and after events switch the panels, CntDatabaseLayout's open or
' closed state and the window title, so the panels must exist before any book event fires. Every
' panel shares two pools: EntityFromPool holds the open record forms and EntityPanelPool holds the
' list documents in DocMain. When the active document changes, the visible list's own toolbar
' items replace keyed placeholders in ToolstripButtonsTable.
Imports MelraLin.BLL
Imports MelraLin.Domain
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Forms.Browsers
Imports MelraLin.UI.Forms.Settings
Imports MelraLin.UI.Panels
Imports MelraLin.UI.Panels.Entities
Imports MelraLin.UI.Panels.App
Imports MelraLin.UI.Components.Controls
Imports MelraLin.UI.Controls
Imports MelraLin.UI.Controls.ToolStripButtons
Imports MelraLin.UI.AutoUpdate
Imports MelraLin.UI.Import
Imports MelraLin.UI.Migration
Imports MelraLin.UI.Forms.Wizards
Imports MelraLin.UI.Forms.Dialogs
Imports MelraLin.UI.Forms.Managers
Imports MelraLin.UI.Settings
Imports MelraLin.UI.Common.Extern
Imports WeifenLuo.WinFormsUI.Docking

Namespace Forms.App
Public Class FrmMain

    ''' <summary>
    ''' Dock portions are Doubles but are stored as integers in Configuration, so they are
    ''' multiplied by this on save and divided by it on load. A bottom portion of 0.25 is saved as
    ''' 250000 and read back as 0.25, which keeps six decimal places.
    ''' </summary>
    Private Const DOCK_PORTION_FACTOR = 1000000

    ''' <summary>
    ''' WithEvents lets the Handles clauses below receive its open, close, create and
    ''' version-conflict events. Every book operation in this window goes through this one instance.
    ''' </summary>
    Private WithEvents Addressbook As New AddressBook

    ''' <summary>
    ''' Passed to every docked panel and to the toolbar items that open record forms.
    ''' FrmMain_FormClosing walks its Forms to close them before the book is closed.
    ''' </summary>
    Private _frmPool As New EntityFormManager
    Private _panelPool As New EntityListManager


    Private WithEvents DockHome As PanHome
    Private WithEvents DockWelcome As PanWelcome
    Private WithEvents DockTreeview As PanTreeView
    Private WithEvents DockSummary As PanSummary
    Private WithEvents DockCats As PanCategoryView
    Private WithEvents DockTags As PanTagView

    ''' <summary>
    ''' Order matters: InitializeToolbar copies images, texts and handlers from menu items that
    ''' InitializeComponent creates, so it must come after it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
        InitializeToolbar()
        InitializeLayout()
        InitializeStatusStrip()
        InitializeDocking()

        ' Runs the close path before any book is open. The close handlers use the panels built in
        ' InitializeDocking, so this call must stay after it.
        Addressbook.CloseAddressBook()


        ' A book location known to the application is opened only once the window is shown, and
        ' only when the first-start wizard is not due; in that case FrmMain_Shown runs the wizard
        ' instead.
        If Not My.Application.AddressbookLocation Is Nothing And Not Configuration.ApplicationShowWelcomeWizard Then

            AddHandler Me.Shown, Sub() Addressbook.openAddressBookAuto(My.Application.AddressbookLocation)

        End If


    End Sub

    ''' <summary>
    ''' Gives code holding this form access to the same record-form pool that the panels receive in
    ''' InitializeDocking.
    ''' </summary>
    Public ReadOnly Property EntityFromPool As EntityFormManager
        Get
            Return _frmPool
        End Get
    End Property

    Public ReadOnly Property EntityPanelPool As EntityListManager
        Get
            Return _panelPool
        End Get
    End Property


#Region "Initialize elements"

    ''' <summary>
    ''' The panel pool is given DocMain and the form pool first, before the panels that take both
    ''' pools are built.
    ''' </summary>
    Private Sub InitializeDocking()

        EntityPanelPool.DockPanel = DocMain
        EntityPanelPool.EntityFromPool = EntityFromPool

        DockTreeview = New PanTreeView(EntityFromPool, EntityPanelPool)
        DockSummary = New PanSummary(EntityFromPool, EntityPanelPool)
        DockTags = New PanTagView(EntityFromPool, EntityPanelPool)
        DockCats = New PanCategoryView(EntityFromPool, EntityPanelPool)
        ' A tag or category made in a record form shows in the docked panels once the form is saved.
        AddHandler EntityFromPool.EntitySaved, AddressOf DockTags.ReloadPanel
        AddHandler EntityFromPool.EntitySaved, AddressOf DockCats.ReloadPanel
        DockWelcome = New PanWelcome
        DockHome = New PanHome

        ' A setting equal to Nothing (the default value, 0 for a number) counts as never saved,
        ' and the dock panel keeps its own default portion.
        If Configuration.ApplicationSummaryHeight <> Nothing Then

            DocMain.DockBottomPortion = Configuration.ApplicationSummaryHeight / DOCK_PORTION_FACTOR

        End If

        If Configuration.ApplicationTreeviewWidth <> Nothing Then

            DocMain.DockLeftPortion = Configuration.ApplicationTreeviewWidth / DOCK_PORTION_FACTOR

        End If

        If Configuration.ApplicationTreeviewAutoHidewWidth <> Nothing Then

            ' Stored unscaled, unlike the two portions above; SaveLayout writes AutoHidePortion
            ' back as it is.
            DockTreeview.AutoHidePortion = Configuration.ApplicationTreeviewAutoHidewWidth

        End If

        ' The panel pool is handed the summary's tab control. Its grid, category and picture flags
        ' come from Configuration, and SaveLayout writes them back.
        EntityPanelPool.SummaryTab = DockSummary.SummaryTab


        DockSummary.SummaryTab.ShowGridlines = Configuration.ApplicationSummaryEnableGrid
        DockSummary.SummaryTab.ShowCategories = Configuration.ApplicationSummaryShowCategories
        DockSummary.SummaryTab.ShowPicture = Configuration.ApplicationSummaryShowPicture

        ' Marks these panels as needing an open book. CntDatabaseLayout applies the marks when
        ' LoadLayout runs after IsDatabaseOpen changes, in CloseDatabase and OpenDatabaseAfter.
        CntDatabaseLayout.SetRequiresDatabase(DockTreeview, True)
        CntDatabaseLayout.SetRequiresDatabase(DockSummary, True)
        CntDatabaseLayout.SetRequiresDatabase(DockHome, True)
        CntDatabaseLayout.SetRequiresDatabase(DockCats, True)
        CntDatabaseLayout.SetRequiresDatabase(DockTags, True)

        ' Unknown means no dock state has been saved yet, so the side panels go to the left.
        ' SaveLayout stores the tree view's state, but here it is applied to the tags panel; the
        ' categories and tree view panels are then added to that same pane, with the tree view
        ' last.
        If Configuration.ApplicationTreeviewDockState = DockState.Unknown Then

            DockTags.Show(DocMain, DockState.DockLeft)
            DockCats.Show(DockTags.Pane, DockTags)
            DockTreeview.Show(DockCats.Pane, DockCats)

        Else

            DockTags.Show(DocMain, Configuration.ApplicationTreeviewDockState)
            DockCats.Show(DockTags.Pane, DockTags)
            DockTreeview.Show(DockCats.Pane, DockCats)

        End If

        ' The summary is always docked at the bottom first and is hidden only afterwards when
        ' disabled. That way, Show() from the View menu or from leaving full screen puts it back
        ' in its docked place.
        DockSummary.Show(DocMain, DockState.DockBottom)
        DocMain.UpdateDockWindowZOrder(Windows.Forms.DockStyle.Bottom, False)

        If Not Configuration.ApplicationSummaryEnabled Then

            DockSummary.Hide()

        End If

    End Sub

    ''' <summary>
    ''' When the window was maximized, only WindowState is restored. SaveLayout does not save size
    ''' or position in that case, so the earlier normal values stay in Configuration.
    ''' </summary>
    Private Sub InitializeLayout()

        Dim AskedOnlyOnce As Boolean = Configuration.ApplicationMessageApplicationExit


        If Configuration.ApplicationIsMaximized Then

            Me.WindowState = FormWindowState.Maximized

        Else

            If Configuration.ApplicationHeight <> Nothing Then

                Me.Height = Configuration.ApplicationHeight

            End If

            If Configuration.ApplicationWidth <> Nothing Then

                Me.Width = Configuration.ApplicationWidth

            End If

            ' The saved position is used only when both coordinates lie strictly inside the
            ' primary screen's bounds. On a 1920 by 1080 screen, X = 2000 from a second monitor,
            ' or X = 0, keeps the default location, while X = 100, Y = 50 is applied.
            Dim sz As Rectangle = My.Computer.Screen.Bounds
            If (Configuration.ApplicationX <> Nothing And Configuration.ApplicationX > 0 And Configuration.ApplicationX < sz.Width) _
                    AndAlso (Configuration.ApplicationY <> Nothing And Configuration.ApplicationY > 0 And Configuration.ApplicationY < sz.Height) Then

                Me.Location = New Point(Configuration.ApplicationX, Configuration.ApplicationY)

            End If

        End If

    End Sub

    Private Sub InitializeStatusStrip()


    End Sub

#End Region

    ''' <summary>
    ''' Mirrors InitializeLayout and InitializeDocking. Size and position are written only when the
    ''' window is not maximized, and the dock portions are scaled by DOCK_PORTION_FACTOR and rounded
    ''' by CInt.
    ''' </summary>
    Private Sub SaveLayout(ByVal Dispose As Boolean)

        If Me.WindowState = FormWindowState.Maximized Then

            Configuration.ApplicationIsMaximized = True

        Else

            Configuration.ApplicationIsMaximized = False

            Configuration.ApplicationHeight = CInt(Me.Height)
            Configuration.ApplicationWidth = CInt(Me.Width)
            Configuration.ApplicationX = CInt(Me.Location.X)
            Configuration.ApplicationY = CInt(Me.Location.Y)

        End If

        Configuration.ApplicationSummaryHeight = CInt(DocMain.DockBottomPortion * DOCK_PORTION_FACTOR)
        Configuration.ApplicationTreeviewWidth = CInt(DocMain.DockLeftPortion * DOCK_PORTION_FACTOR)

        Configuration.ApplicationSummarySplitterDistance = DockSummary.SummaryTab.PictureSplitter.SplitterDistance
        Configuration.ApplicationTreeviewAutoHidewWidth = DockTreeview.AutoHidePortion
        ' Read at startup to dock the tags pane, which the tree view shares.
        Configuration.ApplicationTreeviewDockState = DockTreeview.DockState
        Configuration.ApplicationSummaryEnableGrid = DockSummary.SummaryTab.ShowGridlines

        ' On exit this runs after the book is closed, and CloseDatabase leaves full screen first.
        ' A summary hidden only by full screen is therefore saved as enabled.
        Configuration.ApplicationSummaryEnabled = Not DockSummary.IsHidden

        Configuration.ApplicationSummaryShowCategories = DockSummary.SummaryTab.ShowCategories
        Configuration.ApplicationSummaryShowPicture = DockSummary.SummaryTab.ShowPicture

    End Sub

    ''' <summary>
    ''' Builds the title from a fixed program name. While a book is open it adds " - " and the book
    ''' name from the BLL settings, and in debug mode it adds the debug marker. It is called after
    ''' every open, close and settings change that can alter the name.
    ''' </summary>
    Private Sub UpdateFormTitle()

        Dim sb As New System.Text.StringBuilder

        sb.Append("Adressen Programma Pro")

        If Addressbook.IsOpen Then
            sb.Append(" - ")
            sb.Append(MelraLin.BLL.Settings.Configuration.AddressbookName)
        End If

        If My.Application.DebugMode Then

            sb.Append(Space(1))

            sb.Append(My.Resources.CommonLanguage.MainFormTitleDebug)

        End If


        Me.Text = sb.ToString

    End Sub

    ''' <summary>
    ''' Maximizes first so that Width and Height reflect the maximized window. On a 1920 by 1080
    ''' window the left side gets 1920 / 6 = 320 and the summary gets 1080 / 3 = 360.
    ''' </summary>
    Private Sub ResetLayout()

        Me.WindowState = FormWindowState.Maximized

        DocMain.DockLeftPortion = Me.Width / 6
        DocMain.DockBottomPortion = Me.Height / 3

    End Sub

#Region "EventHandlers"

#Region "Panels"

    ''' <summary>
    ''' A new book gets the same panel setup as an opened one by calling OpenDatabaseAfter directly.
    ''' The tree is then fully expanded through its context-menu item.
    ''' </summary>
    Private Sub NewAddressBookCreated() Handles Addressbook.AfterNewAddressBookCreated
        OpenDatabaseAfter()

        DockTreeview.CmsTreeviewGeneralExpandAll.PerformClick()

    End Sub

    ''' <summary>
    ''' Runs before the book closes. Full screen is turned off first so the side panels are visible
    ''' again. The layout is then switched to closed, open forms and lists are closed, and the
    ''' welcome panel replaces home.
    ''' </summary>
    Private Sub CloseDatabase() Handles Addressbook.BeforeCloseAddressBook

        Me.DocumentFullScreen = False

        CntDatabaseLayout.IsDatabaseOpen = False
        CntDatabaseLayout.LoadLayout()

        EntityFromPool.CloseAll()
        EntityPanelPool.CloseAll()

        ' Saved before any panel is cleared; DockTreeview.Clear runs only later, in
        ' CloseDatabaseAfter.
        DockTreeview.SaveSettings()
        DockSummary.Clear()
        DockCats.Clear()
        DockTags.Clear()
        DockWelcome.Show(DocMain)
        DockHome.Hide()

    End Sub

    ''' <summary>
    ''' The title is rebuilt after the close, when UpdateFormTitle's IsOpen check decides whether
    ''' the book name stays. After the tree is cleared, pending finalizers are awaited and a full
    ''' collection is forced.
    ''' </summary>
    Private Sub CloseDatabaseAfter() Handles Addressbook.AfterCloseAddressBook
        UpdateFormTitle()
        DockTreeview.Clear()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Clears a conflict message the welcome panel may still show from an earlier failed open.
    ''' </summary>
    Private Sub OpenDatabaseBefore() Handles Addressbook.BeforeOpenAddressBook

        DockWelcome.ResetConflict()

    End Sub

    ''' <summary>
    ''' IsDatabaseOpen is set before the three views initialize. LoadLayout runs last, after the
    ''' home panel has replaced the welcome panel and the column settings and title are refreshed.
    ''' ActiveDocumentChanged is called directly so the toolbar's list buttons match the visible
    ''' list even without a DocMain event.
    ''' </summary>
    Private Sub OpenDatabaseAfter() Handles Addressbook.AfterOpenAddressBook
        CntDatabaseLayout.IsDatabaseOpen = True
        DockTreeview.InitializeTreeView()
        DockCats.InitializeCategoryView()
        DockTags.InitializeTagView()

        DockHome.Show(DocMain)
        DockWelcome.Hide()

        DockHome.Reload()

        MelraLin.BLL.Settings.ColumnSettings.Refresh()
        UpdateFormTitle()
        CntDatabaseLayout.LoadLayout()

        ActiveDocumentChanged(Me, New EventArgs)

    End Sub

    ''' <summary>
    ''' The welcome panel always shows the conflict. For an outdated book a migration runs on
    ''' e.Path, and its success handler is attached before Migrate so that a successful migration
    ''' reopens the same path through openAddressBookAuto. Any other conflict only stays on the
    ''' welcome panel.
    ''' </summary>
    Private Sub VersionConflict(ByVal sender As Object, ByVal e As ConversionConflictEventArgs) Handles Addressbook.VersionConflictOpening

        DockWelcome.ShowConflict(e)

        If e.AddressbookOutdated Then

            Dim m As New MigrationController

            AddHandler m.MigrationSuccesfull, Sub() Addressbook.openAddressBookAuto(e.Path)

            m.Path = e.Path

            m.Migrate()

        End If


    End Sub

#End Region

#Region "AutoUpdate"

    ''' <summary>
    ''' Silent is False only when the sender is the help menu item, so the startup call from
    ''' FrmMain_Shown checks silently. The check runs on a BackgroundWorker thread. The completion
    ''' lambda touches the tray icon and status item, and BackgroundWorker raises it on the UI
    ''' thread when started from it.
    ''' </summary>
    Private Sub CheckForUpdateBackground(ByVal sender As Object, ByVal e As EventArgs) Handles MnuMainHelpAutoUpdate.Click

        Dim autob As New System.ComponentModel.BackgroundWorker
        Dim autoC As New AutoUpdateController

        autoC.Silent = Not (sender Is MnuMainHelpAutoUpdate)
        autoC.Addressbook = Addressbook
        autoC.Parent = Me

        ' The controller is parked in the tray icon's Tag so AutoUpdateBalloonClick can reach it;
        ' AutoUpdateBalloonClosed clears it again.
        NtiAutoUpdate.Tag = autoC

        ' The status item shows its image while a check runs and is set back to None in the
        ' completion lambda.
        StaMainCheckingUpdate.DisplayStyle = ToolStripItemDisplayStyle.Image

        AddHandler autob.DoWork, Sub() autoC.CheckForUpdates()
        AddHandler autob.RunWorkerCompleted, Sub()
                                                 If NtiAutoUpdate IsNot Nothing Then
                                                     ' Only a silent check that finds a new version uses
                                                     ' the balloon, shown for 8000 ms. Every other
                                                     ' outcome calls ShowUpdateUI, including a silent
                                                     ' check that finds nothing.
                                                     If autoC.Silent AndAlso autoC.NewVersionAvailable Then
                                                         NtiAutoUpdate.Visible = True
                                                         NtiAutoUpdate.ShowBalloonTip(8000, "Adressen Programma Pro", My.Resources.CommonLanguage.AutoUpdateBalloonText, ToolTipIcon.Info)
                                                     Else
                                                         autoC.ShowUpdateUI()
                                                     End If
                                                     StaMainCheckingUpdate.DisplayStyle = ToolStripItemDisplayStyle.None
                                                 End If
                                             End Sub

        autob.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' A click hides the icon and opens the update UI from the parked controller. If that UI
    ''' returns OK, the main window closes, which passes through FrmMain_FormClosing and its exit
    ''' question. The Tag is then cleared by calling the closed handler directly.
    ''' </summary>
    Private Sub AutoUpdateBalloonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NtiAutoUpdate.BalloonTipClicked
        NtiAutoUpdate.Visible = False

        If Not NtiAutoUpdate.Tag Is Nothing AndAlso TypeOf NtiAutoUpdate.Tag Is AutoUpdateController Then

            If (CType(NtiAutoUpdate.Tag, AutoUpdateController).ShowUpdateUI() = DialogResult.OK) Then
                Me.Close()

            End If

            AutoUpdateBalloonClosed(Me, New EventArgs)

        End If

    End Sub

    Private Sub AutoUpdateBalloonClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NtiAutoUpdate.BalloonTipClosed
        NtiAutoUpdate.Tag = Nothing
        NtiAutoUpdate.Visible = False
    End Sub

#End Region

#Region "Toolsrip and menu build"

#Region "General"


    ''' <summary>
    ''' Backing field for DocumentFullScreen; UpdateCheckBoxButtons reads it directly.
    ''' </summary>
    Private _documentFullScreen As Boolean = False

    ''' <summary>
    ''' Whether the summary was already hidden when full screen began; this decides whether leaving
    ''' full screen shows it.
    ''' </summary>
    Private _summaryHiddenBeforeFullScreen As Boolean = False

    Private Event DocumentFullScreenChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Full screen hides the four side panels. Turning it off shows them again, the summary only if
    ''' it was shown before full screen, with the tree view last, as at startup. The event keeps the
    ''' toolbar toggle in step.
    ''' </summary>
    Private Property DocumentFullScreen As Boolean
        Get
            Return _documentFullScreen
        End Get
        Set(ByVal value As Boolean)
            Dim wasFullScreen As Boolean = _documentFullScreen
            _documentFullScreen = value

            If _documentFullScreen Then

                ' Captured only on the change from off to on. With the summary visible, setting
                ' True stores False and hides it; setting True again skips the capture; setting
                ' False then shows it. Without the check, the second True would store True and
                ' keep the summary hidden.
                If Not wasFullScreen Then _summaryHiddenBeforeFullScreen = DockSummary.IsHidden
                DockSummary.Hide()
                DockTreeview.Hide()
                DockCats.Hide()
                DockTags.Hide()

            Else

                ' Setting False while not in full screen still shows the three side panels;
                ' CloseDatabase does this on every close.
                If wasFullScreen AndAlso Not _summaryHiddenBeforeFullScreen Then DockSummary.Show()
                DockTags.Show()
                DockCats.Show()
                DockTreeview.Show()

            End If

            RaiseEvent DocumentFullScreenChanged(Me, New EventArgs)
        End Set
    End Property


    ''' <summary>
    ''' One handler serves all four grid items: Horizontal maps to Rows and Vertical to Columns. The
    ''' choice is stored in Configuration and then pushed to the open lists through UpdateGridlines.
    ''' The drop-down handler below checks the item that matches the stored value.
    ''' </summary>
    Private Sub EntityListGridlines(ByVal sender As Object, ByVal e As EventArgs) Handles MnuMainViewEntityListGridBoth.Click, MnuMainViewEntityListGridNone.Click, MnuMainViewEntityListGridHorizontal.Click, MnuMainViewEntityListGridVertical.Click

        If sender Is MnuMainViewEntityListGridBoth Then

            Configuration.ApplicationEntityListGridlines = XPTable.Models.GridLines.Both
        ElseIf sender Is MnuMainViewEntityListGridHorizontal Then

            Configuration.ApplicationEntityListGridlines = XPTable.Models.GridLines.Rows
        ElseIf sender Is MnuMainViewEntityListGridNone Then

            Configuration.ApplicationEntityListGridlines = XPTable.Models.GridLines.None
        ElseIf sender Is MnuMainViewEntityListGridVertical Then

            Configuration.ApplicationEntityListGridlines = XPTable.Models.GridLines.Columns
        End If

        EntityPanelPool.UpdateGridlines()

    End Sub

    Private Sub EntityListGridLines_OpenDropDown(ByVal sender As Object, ByVal e As EventArgs) Handles MnuMainViewEntityListGrid.DropDownOpening

        Dim cur As XPTable.Models.GridLines = Configuration.ApplicationEntityListGridlines

        MnuMainViewEntityListGridBoth.Checked = (cur = XPTable.Models.GridLines.Both)
        MnuMainViewEntityListGridHorizontal.Checked = (cur = XPTable.Models.GridLines.Rows)
        MnuMainViewEntityListGridNone.Checked = (cur = XPTable.Models.GridLines.None)
        MnuMainViewEntityListGridVertical.Checked = (cur = XPTable.Models.GridLines.Columns)

    End Sub

    ''' <summary>
    ''' On first show the order is: splash screen, then first-start wizard, both modal, then the
    ''' optional background update check.
    ''' </summary>
    Private Sub FrmMain_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        If Configuration.ApplicationShowSplashScreen Then
            Dim s As New FrmSplashScreen
            s.ShowDialog()
        End If

        If Configuration.ApplicationShowWelcomeWizard Then

            ' The wizard gets this window's Addressbook, so a book it opens raises the same events
            ' that are handled here.
            Dim d As New FrmWizardFirstStart With {.Addressbook = Addressbook}

            ' The home panel and the title are reloaded only when the wizard ends with OK; the wizard
            ' names the book after opening it.
            If d.ShowDialog = DialogResult.OK Then
                DockHome.Reload()
                UpdateFormTitle()

            End If

        End If

        If Configuration.ApplicationAutoUpdateStartup Then
            CheckForUpdateBackground(Me, New EventArgs)

        End If

    End Sub

    ''' <summary>
    ''' Shortcuts work only while a book is open. The plain tests do not exclude Shift, so
    ''' Ctrl+Shift+F must be tested before Ctrl+F, and Ctrl+Shift+P and Ctrl+Shift+E still print and
    ''' export. Print and export act only when the visible main panel implements IEntityList.
    ''' </summary>
    Private Sub FrmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If Addressbook.IsOpen AndAlso e.Control And e.KeyCode = Keys.P Then

            If Not TypeOf EntityPanelPool.GetVisibleMainPanel Is IEntityList Then Return

            CType(EntityPanelPool.GetVisibleMainPanel, IEntityList).Print()

        ElseIf Addressbook.IsOpen AndAlso e.Control And e.KeyCode = Keys.E Then

            If Not TypeOf EntityPanelPool.GetVisibleMainPanel Is IEntityList Then Return

            CType(EntityPanelPool.GetVisibleMainPanel, IEntityList).Export()

        ElseIf Addressbook.IsOpen AndAlso e.Control And e.Shift And e.KeyCode = Keys.F Then

            ' With Shift, the quick search starts from the visible main panel; without it, it gets
            ' only the pool.
            Dim q As New FrmQuickSearch(EntityPanelPool, EntityPanelPool.GetVisibleMainPanel)

            q.ShowDialog()

        ElseIf Addressbook.IsOpen AndAlso e.Control And e.KeyCode = Keys.F Then

            Dim q As New FrmQuickSearch(EntityPanelPool)

            q.ShowDialog()

        ElseIf Addressbook.IsOpen AndAlso e.Control And e.Shift And e.KeyCode = Keys.N Then

            ' Creates a contact or a company depending on which list is visible; any other panel
            ' gets nothing.
            Dim cur As PanBase = EntityPanelPool.GetVisibleMainPanel

            If TypeOf cur Is PanContactList Then
                EntityFromPool.NewEntityBaseForm(New Contact).Show()
            ElseIf TypeOf cur Is PanCompanyList Then
                EntityFromPool.NewEntityBaseForm(New Company).Show()
            End If


        End If


    End Sub
    ''' <summary>
    ''' When the exit question is enabled and answered No, closing is cancelled. Otherwise
    ''' My.Application.IsClosing is set before the pooled entity forms are closed one by one.
    ''' </summary>
    Private Sub FrmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Configuration.ApplicationMessageApplicationExit AndAlso MessageBox.Show(My.Resources.CommonLanguage.ExitApplication, _
                          My.Resources.CommonLanguage.MessageBoxQuestion, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            e.Cancel = True

        Else

            My.Application.IsClosing = True

            If _frmPool.Forms.Any Then
                For Each frm As Form In _frmPool.Forms
                    frm.Focus()
                    frm.Close()
                Next
            End If

            ' The book is closed before SaveLayout; CloseDatabase has left full screen by then, so
            ' the saved panel states are the normal ones.
            Addressbook.CloseAddressBook()

            ' A failure while saving the layout does not stop the exit; it is rethrown only in
            ' debug mode.
            Try

                Me.SaveLayout(True)

            Catch ex As Exception

                If My.Application.DebugMode Then
                    Throw ex
                End If

            End Try

            e.Cancel = False

        End If

    End Sub

#Region "File"

    Private Sub MnuMainFileOpenAddressBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainFileOpenAddressBook.Click

        Addressbook.openAddressBookManual()

    End Sub

    Private Sub MnuMainFileCloseAddressBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainFileCloseAddressBook.Click
        Addressbook.CloseAddressBook()
    End Sub

#End Region

#Region "View"

    ''' <summary>
    ''' Checked docks the tree view's whole pane on the left, and unchecked makes it auto-hide. The
    ''' tag and category panels share that pane, so they move with it.
    ''' </summary>
    Private Sub MnuMainViewTreeEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainViewTreeEnable.Click

        If MnuMainViewTreeEnable.Checked Then
            DockTreeview.Pane.DockState = DockState.DockLeft
        Else
            DockTreeview.Pane.DockState = DockState.DockLeftAutoHide
        End If

    End Sub

    Private Sub MnuMainViewTree_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainViewTree.DropDownOpening
        MnuMainViewTreeEnable.Checked = (DockTreeview.DockState = DockState.DockLeft)
    End Sub

    Private Sub MnuMainViewSummaryEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainViewSummaryEnable.Click
        If MnuMainViewSummaryEnable.Checked Then
            DockSummary.Show()
        Else
            DockSummary.Hide()
        End If
    End Sub

    ''' <summary>
    ''' The checks are refreshed from the summary each time the menu opens, so changes made
    ''' elsewhere, such as by full screen, are reflected.
    ''' </summary>
    Private Sub MnuMainViewSummary_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainViewSummary.DropDownOpening
        MnuMainViewSummaryEnable.Checked = Not DockSummary.IsHidden
        MnuMainViewSummaryGrid.Checked = DockSummary.SummaryTab.ShowGridlines
        MnuMainViewSummaryShowCategories.Checked = DockSummary.SummaryTab.ShowCategories
        MnuMainViewSummaryShowPicture.Checked = DockSummary.SummaryTab.ShowPicture
    End Sub

    Private Sub MnuMainViewSummaryGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainViewSummaryGrid.Click
        DockSummary.SummaryTab.ShowGridlines = MnuMainViewSummaryGrid.Checked
    End Sub

#End Region

#Region "General"

    ''' <summary>
    ''' After the modal dialog closes, every open list rebuilds its columns from the new defaults.
    ''' </summary>
    Private Sub MnuMainExtraColumnDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainExtraColumnDefaults.Click

        Dim f As New FrmColumnSettings

        f.ShowDialog()

        EntityPanelPool.RefeshColumns()
    End Sub

    ''' <summary>
    ''' The three managers follow one pattern: a modal dialog, then a reload of the docked view it
    ''' affects (the tags panel, the tree view's icons, the category panel).
    ''' </summary>
    Private Sub MnuMainFileAddressBookManageTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainFileAddressBookManageTags.Click

        Dim f As New FrmTagManager

        f.ShowDialog()
        DockTags.ReloadPanel()

    End Sub

    Private Sub MnuMainFileAddressBookManageIcons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainFileAddressBookManageIcons.Click

        Dim f As New FrmIconManager

        f.ShowDialog()
        DockTreeview.ReloadIcons()

    End Sub

    Private Sub MnuMainFileAddressBookManageCategories_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainFileAddressBookManageCategories.Click

        Dim f As New FrmCategoryManager

        f.ShowDialog()
        f.Dispose()

        DockCats.ReloadPanel()

    End Sub

    ''' <summary>
    ''' Shared by Select all, Reverse selection and Refresh list. The summary is refreshed in every
    ''' case. The action itself runs only when the visible main panel implements IEntityList;
    ''' otherwise nothing further happens.
    ''' </summary>
    Private Sub MnuMainViewSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainViewSelectAll.Click, MnuMainViewReverseSelection.Click, MnuMainViewRefreshList.Click

        Dim cur As PanBase = EntityPanelPool.GetVisibleMainPanel

        DockSummary.RefreshEntities()

        If Not cur Is Nothing AndAlso TypeOf cur Is IEntityList Then

            If sender Is MnuMainViewSelectAll Then

                CType(cur, IEntityList).SelectAll()

            ElseIf sender Is MnuMainViewReverseSelection Then

                CType(cur, IEntityList).ReverseSelection()

            ElseIf sender Is MnuMainViewRefreshList Then

                cur.RefreshEntities()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Item states change only while a book is open. In full screen the tree and summary submenus
    ''' are disabled, so their toggles cannot show panels that full screen keeps hidden.
    ''' </summary>
    Private Sub MnuMainView_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainView.DropDownOpening
        If Me.CntDatabaseLayout.IsDatabaseOpen Then
            Dim cur As PanBase = EntityPanelPool.GetVisibleMainPanel

            Dim isEnable As Boolean = Not cur Is Nothing AndAlso TypeOf cur Is IEntityList

            MnuMainViewRefreshList.Enabled = isEnable
            MnuMainViewReverseSelection.Enabled = isEnable
            MnuMainViewSelectAll.Enabled = isEnable
            MnuMainViewTree.Enabled = Not DocumentFullScreen
            MnuMainViewSummary.Enabled = Not DocumentFullScreen

        End If
    End Sub

    ''' <summary>
    ''' The browser lets the user pick what to create. On OK its SelectedEntity is shown, and the
    ''' browser is disposed either way.
    ''' </summary>
    Private Sub MnuMainFileAddressBookAddNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainFileAddressBookAddNewItem.Click
        Dim f As FrmEntityBrowser = New FrmEntityBrowser
        f.EntityFormPool = EntityFromPool
        f.ShowDialog()

        If f.DialogResult = Windows.Forms.DialogResult.OK Then
            f.SelectedEntity.Show()
        End If
        f.Dispose()
    End Sub

    Private Sub MnuMainViewSummaryShowCategories_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuMainViewSummaryShowCategories.Click

        DockSummary.SummaryTab.ShowCategories = MnuMainViewSummaryShowCategories.Checked


    End Sub
    Private Sub MnuMainViewSummaryShowPicture_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuMainViewSummaryShowPicture.Click

        DockSummary.SummaryTab.ShowPicture = MnuMainViewSummaryShowPicture.Checked

    End Sub

    Private Sub MnuMainFileNewAddressBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainFileNewAddressBook.Click

        Addressbook.NewAddressBook()

    End Sub

    Private Sub MnuMainWindowCloseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainWindowCloseAll.Click
        EntityPanelPool.CloseAll()
    End Sub

    Private Sub MnuMainWindowCloseAllButThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainWindowCloseAllButThis.Click
        EntityPanelPool.CloseAllButCurrent()
    End Sub

    Private Sub MnuMainWindowCloseCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainWindowCloseCurrent.Click

        EntityPanelPool.CloseCurrent()

    End Sub

#End Region

#End Region

#Region "Open directories in explorer"

    Private Sub MnuMainHelpOpenAppDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainHelpOpenAppDir.Click

        MelraLin.UI.Common.Extern.Launcher.Open(Application.StartupPath)

    End Sub

    Private Sub MnuMainHelpOpenDataDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainHelpOpenDataDir.Click

        MelraLin.UI.Common.Extern.Launcher.Open(My.Application.DataDir)

    End Sub


    Private Sub MnuMainHelpOpenAddressbookDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainHelpOpenAddressbookDir.Click

        MelraLin.UI.Common.Extern.Launcher.Open(Database.Settings.DatabaseDirectory)

    End Sub

    Private Sub MnuMainFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainFileExit.Click

        Me.Close()

    End Sub

    Private Sub MnuMainExtraApplicationSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainExtraApplicationSettings.Click

        Dim f As New FrmApplicationSettings

        f.ShowDialog()

        EntityPanelPool.RefeshLayout()

    End Sub

    ''' <summary>
    ''' The book name can be edited here, so the title and the home panel are refreshed afterwards.
    ''' </summary>
    Private Sub MnuMainExtraAddressbookSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainExtraAddressbookSettings.Click

        Dim f As New FrmAddressbookSettings

        f.ShowDialog()

        UpdateFormTitle()

        DockHome.Reload()

    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item both toggle here; the setter raises the event that
    ''' re-syncs the button.
    ''' </summary>
    Private Sub MnuMainViewEntityListFullView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainViewEntityListFullView.Click
        Me.DocumentFullScreen = Not Me.DocumentFullScreen

    End Sub

    Private Sub MnuMainViewEntityList_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainViewEntityList.DropDownOpening
        MnuMainViewEntityListFullView.Checked = Me.DocumentFullScreen
    End Sub

    Private Sub MnuMainRecentlyOpened_RecentlyOpenedItemClicked(ByVal sender As Object, ByVal e As MelraLin.UI.Controls.ContextMenus.RecentlyOpenedItemClickEventArgs) Handles MnuMainRecentlyOpened.RecentlyOpenedItemClicked

        ' A recent book opens through the same automatic path used at startup.
        Addressbook.openAddressBookAuto(e.Path)

    End Sub

#End Region


#Region "Help menu"

    Private Sub MnuMainHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainHelpAbout.Click

        Dim frm As New FrmAbout

        frm.ShowDialog(Me)
    End Sub

#End Region

    Private Sub MnuMainExtraCreateShortcutDesktop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainExtraCreateShortcutDesktop.Click

        Dim s As New MelraLin.UI.Common.Extern.Shortcut(True)

        ' The shortcut is built from the open book's database location and name plus this
        ' executable's path.
        s.createDesktopShortcut(Database.Settings.DatabaseLocation, MelraLin.BLL.Settings.Configuration.AddressbookName, Application.ExecutablePath)
    End Sub

    Private Sub MnuDebugForceWelcomWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDebugForceWelcomWizard.Click
        ' Only sets the flag. The wizard appears on the next start, where the constructor skips
        ' auto-open and FrmMain_Shown runs the wizard.
        Configuration.ApplicationShowWelcomeWizard = True

        MessageBox.Show(My.Resources.CommonLanguage.DebugForceWelcomeWizard, My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub MnuDebugShowCurrentCommandLineParms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDebugShowCurrentCommandLineParms.Click

        MelraLin.UI.Common.Extern.Clipboard.MessageboxClipboardCopy(My.Resources.CommonLanguage.DebugCurrentCommandlineParams & vbCrLf & vbCrLf & Environment.CommandLine, My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxIcon.Information)

    End Sub

    Private Sub MnuMainViewQuickSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainViewQuickSearch.Click
        Dim q As New FrmQuickSearch(EntityPanelPool)

        q.ShowDialog()
    End Sub

    Private Sub MnuMainFileImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMainFileImport.Click

        Dim ic As New ImportController(), dr As DialogResult

        dr = ic.ShowImportDialog()

        ' Only a successful import refreshes the tag and category panels.
        If dr = Windows.Forms.DialogResult.OK Then
            DockTags.RefreshEntities()
            DockCats.RefreshEntities()
        End If

    End Sub


#Region "Copy Database"

    Private Sub MnuMainFileAddressBookCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuMainFileAddressBookCopy.Click

        Addressbook.CopyAddressbook()

    End Sub

#End Region

#Region "ResetLayout"

    Private Sub MnuMainExtraResetLayout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuMainExtraResetLayout.Click
        ResetLayout()
    End Sub

#End Region

    Private Sub MnuMainHelpVisitWebsite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuMainHelpVisitWebsite.Click

        ' Each help link builds a URL helper and hands it a fixed address.
        Dim URL As New MelraLin.UI.Common.Extern.URL(True)

        URL.externUrl("http://www.addressbook.example/")

    End Sub

    Private Sub MnuMainHelpVisitSupport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuMainHelpVisitSupport.Click

        Dim URL As New MelraLin.UI.Common.Extern.URL(True)

        URL.externUrl("http://www.addressbook.example/support.html")

    End Sub

    Private Sub MnuMainHelpGoToDoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuMainHelpGoToDoc.Click

        Dim URL As New MelraLin.UI.Common.Extern.URL(True)

        URL.externUrl("http://docs.addressbook.example/")

    End Sub

    Private Sub MnuMainHelpDonate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuMainHelpDonate.Click

        Dim URL As New MelraLin.UI.Common.Extern.URL(True)

        URL.externUrl("http://www.addressbook.example/donate.html")

    End Sub

#End Region

#End Region

#Region "Initialize Toolstrip"

    ''' <summary>
    ''' Toolbar items by key. The keys are the contract with list panels: ActiveDocumentChanged
    ''' looks up each key a panel's ToolStripItems offers, and the Dictionary indexer throws for any
    ''' key not added in InitializeToolbar.
    ''' </summary>
    Private ToolstripButtonsTable As New System.Collections.Generic.Dictionary(Of String, ToolStripItem)

    ''' <summary>
    ''' Keys of the placeholder buttons that only a visible list can enable; ActiveDocumentChanged
    ''' disables those a panel does not supply.
    ''' </summary>
    Private ToolstripButtonsEntityList As New System.Collections.Generic.List(Of String)

    ''' <summary>
    ''' Most buttons reuse a menu item's image, its text as tooltip and its Click handler, so the
    ''' toolbar and the menu act the same. The debug menu is visible only in debug mode.
    ''' </summary>
    Private Sub InitializeToolbar()

        MnuMainDebug.Visible = My.Application.DebugMode

        ToolstripButtonsTable.Add("NewAddressbook", New ToolStripButton(Nothing, MnuMainFileNewAddressBook.Image, AddressOf MnuMainFileNewAddressBook_Click) With {.ToolTipText = MnuMainFileNewAddressBook.Text})
        ToolstripButtonsTable.Add("OpenAddressbook", New ToolStripButton(Nothing, MnuMainFileOpenAddressBook.Image, AddressOf MnuMainFileOpenAddressBook_Click) With {.ToolTipText = MnuMainFileOpenAddressBook.Text})
        ToolstripButtonsTable.Add("CloseAddressbook", New ToolStripButton(Nothing, MnuMainFileCloseAddressBook.Image, AddressOf MnuMainFileCloseAddressBook_Click) With {.ToolTipText = MnuMainFileCloseAddressBook.Text})
        ToolstripButtonsTable.Add("AddNewEntity", New ToolStripButtonNewEntity(EntityFromPool))
        ToolstripButtonsTable.Add("AddNewContact", New ToolStripButton(Nothing, My.Resources.BitmapResource.user_add, Sub() EntityFromPool.NewEntityBaseForm(New Contact).Show()) With {.ToolTipText = My.Resources.CommonLanguage.ToolStripButtonNewContactToolTipText})
        ToolstripButtonsTable.Add("AddNewCompany", New ToolStripButton(Nothing, My.Resources.BitmapResource.building_add, Sub() EntityFromPool.NewEntityBaseForm(New Company).Show()) With {.ToolTipText = My.Resources.CommonLanguage.ToolStripButtonNewCompanyToolTipText})
        ToolstripButtonsTable.Add("AddNewAddress", New ToolStripButton(Nothing, My.Resources.BitmapResource.house_add, Sub() EntityFromPool.NewEntityBaseForm(New Address).Show()) With {.ToolTipText = My.Resources.CommonLanguage.ToolStripButtonNewAddressToolTipText})
        ToolstripButtonsTable.Add("AddNewPicture", New ToolStripButton(Nothing, My.Resources.BitmapResource.picture_add, Sub() EntityFromPool.NewEntityBaseForm(New Picture).Show()) With {.ToolTipText = My.Resources.CommonLanguage.ToolStripButtonNewPictureToolTipText})
        ToolstripButtonsTable.Add("ManageCategories", New ToolStripButton(Nothing, MnuMainFileAddressBookManageCategories.Image, AddressOf MnuMainFileAddressBookManageCategories_Click) With {.ToolTipText = MnuMainFileAddressBookManageCategories.Text})
        ToolstripButtonsTable.Add("ManageTags", New ToolStripButton(Nothing, MnuMainFileAddressBookManageTags.Image, AddressOf MnuMainFileAddressBookManageTags_Click) With {.ToolTipText = MnuMainFileAddressBookManageTags.Text})
        ToolstripButtonsTable.Add("ManageIcons", New ToolStripButton(Nothing, MnuMainFileAddressBookManageIcons.Image, AddressOf MnuMainFileAddressBookManageIcons_Click) With {.ToolTipText = MnuMainFileAddressBookManageIcons.Text})
        ToolstripButtonsTable.Add("QuickSearch", New ToolStripButton(Nothing, MnuMainViewQuickSearch.Image, AddressOf MnuMainViewQuickSearch_Click) With {.ToolTipText = MnuMainViewQuickSearch.Text})
        ToolstripButtonsTable.Add("WindowCloseCurrent", New ToolStripButton(Nothing, MnuMainWindowCloseCurrent.Image, AddressOf MnuMainWindowCloseCurrent_Click) With {.ToolTipText = MnuMainWindowCloseCurrent.Text})
        ToolstripButtonsTable.Add("WindowCloseAll", New ToolStripButton(Nothing, MnuMainWindowCloseAll.Image, AddressOf MnuMainWindowCloseAll_Click) With {.ToolTipText = MnuMainWindowCloseAll.Text})
        ToolstripButtonsTable.Add("WindowCloseAllButThis", New ToolStripButton(Nothing, MnuMainWindowCloseAll.Image, AddressOf MnuMainWindowCloseAllButThis_Click) With {.ToolTipText = MnuMainWindowCloseAllButThis.Text})
        ToolstripButtonsTable.Add("EntityListRefresh", New ToolStripButton(Nothing, MnuMainViewRefreshList.Image, Sub() EntityPanelPool.RefreshEntitiesVisiblePanels()) With {.ToolTipText = MnuMainViewRefreshList.Text})
        ' The print, export and mass-mail entries start disabled and without handlers. They stay
        ' as placeholders until a visible list supplies its own items under the same keys.
        ToolstripButtonsTable.Add("EntityListPrint", New ToolStripDropDownButton(Nothing, My.Resources.BitmapResource.printer) With {.ToolTipText = My.Resources.CommonLanguage.ToolStripButtonPrintToolTipText, .Enabled = False})
        ToolstripButtonsTable.Add("EntityListExport", New ToolStripButton(Nothing, My.Resources.BitmapResource.page_go, DirectCast(Nothing, System.EventHandler)) With {.ToolTipText = My.Resources.CommonLanguage.ToolStripButtonExportToolTipText, .Enabled = False})
        ToolstripButtonsTable.Add("EntityListMassMail", New ToolStripButton(Nothing, My.Resources.BitmapResource.emails_recursive, DirectCast(Nothing, System.EventHandler)) With {.ToolTipText = My.Resources.CommonLanguage.ToolStripButtonMassMailToolTipText, .Enabled = False})
        ToolstripButtonsTable.Add("EntityListFullScreen", New ToolStripButton(Nothing, MnuMainViewEntityListFullView.Image, AddressOf MnuMainViewEntityListFullView_Click) With {.ToolTipText = MnuMainViewEntityListFullView.Text, .Checked = Me.DocumentFullScreen})
        ToolstripButtonsTable.Add("OpenDirectoryApp", New ToolStripButton(Nothing, My.Resources.BitmapResource.folder_wrench, AddressOf MnuMainHelpOpenAppDir_Click) With {.ToolTipText = MnuMainHelpOpenAppDir.Text})
        ToolstripButtonsTable.Add("OpenDirectoryDataDir", New ToolStripButton(Nothing, My.Resources.BitmapResource.folder_table, AddressOf MnuMainHelpOpenDataDir_Click) With {.ToolTipText = MnuMainHelpOpenDataDir.Text})
        ToolstripButtonsTable.Add("OpenDirectoryAddressbook", New ToolStripButton(Nothing, My.Resources.BitmapResource.folder_bookmark, AddressOf MnuMainHelpOpenAddressbookDir_Click) With {.ToolTipText = MnuMainHelpOpenAddressbookDir.Text})


        ToolstripButtonsEntityList.Add("EntityListPrint")
        ToolstripButtonsEntityList.Add("EntityListExport")
        ToolstripButtonsEntityList.Add("EntityListMassMail")

        ' Everything except New, Open and the application and data directory buttons requires an
        ' open book, so those four stay usable on the welcome screen.
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("CloseAddressbook"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("AddNewEntity"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("AddNewContact"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("AddNewCompany"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("AddNewAddress"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("AddNewPicture"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("ManageCategories"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("ManageTags"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("ManageIcons"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("EntityListRefresh"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("EntityListPrint"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("EntityListExport"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("EntityListMassMail"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("WindowCloseCurrent"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("WindowCloseAll"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("WindowCloseAllButThis"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("OpenDirectoryAddressbook"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("EntityListFullScreen"), True)
        CntDatabaseLayout.SetRequiresDatabase(ToolstripButtonsTable("QuickSearch"), True)


        ' Adds the items in display order, with separators between groups. ActiveDocumentChanged
        ' may later replace the keyed entries in place.
        TlbMain.Items.Add(ToolstripButtonsTable("NewAddressbook"))
        TlbMain.Items.Add(ToolstripButtonsTable("OpenAddressbook"))
        TlbMain.Items.Add(ToolstripButtonsTable("CloseAddressbook"))
        TlbMain.Items.Add(New ToolStripSeparator)
        TlbMain.Items.Add(ToolstripButtonsTable("AddNewEntity"))
        TlbMain.Items.Add(New ToolStripSeparator)
        TlbMain.Items.Add(ToolstripButtonsTable("AddNewContact"))
        TlbMain.Items.Add(ToolstripButtonsTable("AddNewCompany"))
        TlbMain.Items.Add(ToolstripButtonsTable("AddNewAddress"))
        TlbMain.Items.Add(ToolstripButtonsTable("AddNewPicture"))
        TlbMain.Items.Add(New ToolStripSeparator)
        TlbMain.Items.Add(ToolstripButtonsTable("ManageCategories"))
        TlbMain.Items.Add(ToolstripButtonsTable("ManageTags"))
        TlbMain.Items.Add(ToolstripButtonsTable("ManageIcons"))
        TlbMain.Items.Add(New ToolStripSeparator)
        TlbMain.Items.Add(ToolstripButtonsTable("QuickSearch"))
        TlbMain.Items.Add(New ToolStripSeparator)
        TlbMain.Items.Add(ToolstripButtonsTable("EntityListRefresh"))
        TlbMain.Items.Add(ToolstripButtonsTable("EntityListMassMail"))
        TlbMain.Items.Add(ToolstripButtonsTable("EntityListPrint"))
        TlbMain.Items.Add(ToolstripButtonsTable("EntityListExport"))
        TlbMain.Items.Add(ToolstripButtonsTable("EntityListFullScreen"))
        TlbMain.Items.Add(New ToolStripSeparator)
        TlbMain.Items.Add(ToolstripButtonsTable("WindowCloseCurrent"))
        TlbMain.Items.Add(ToolstripButtonsTable("WindowCloseAll"))
        TlbMain.Items.Add(ToolstripButtonsTable("WindowCloseAllButThis"))
        TlbMain.Items.Add(New ToolStripSeparator)
        TlbMain.Items.Add(ToolstripButtonsTable("OpenDirectoryApp"))
        TlbMain.Items.Add(ToolstripButtonsTable("OpenDirectoryDataDir"))
        TlbMain.Items.Add(ToolstripButtonsTable("OpenDirectoryAddressbook"))

    End Sub

    Private Sub UpdateCheckBoxButtons() Handles Me.DocumentFullScreenChanged
        ' The table stores ToolStripItem, so the cast is needed to reach Checked.
        CType(ToolstripButtonsTable("EntityListFullScreen"), ToolStripButton).Checked = _documentFullScreen
    End Sub

    ''' <summary>
    ''' Runs on every DocMain document change and directly from OpenDatabaseAfter. Each item the
    ''' visible panel offers replaces the toolbar item with the same key at the same index, keeps
    ''' its tooltip, and becomes the table entry so the next swap finds it.
    ''' </summary>
    Private Sub ActiveDocumentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DocMain.ActiveDocumentChanged

        Dim cur As PanBase = EntityPanelPool.GetVisibleMainPanel
        Dim lst As New System.Collections.Generic.Dictionary(Of String, ToolStripItem)

        If Not cur Is Nothing Then

            lst = cur.ToolStripItems

            For Each i As System.Collections.Generic.KeyValuePair(Of String, ToolStripItem) In lst

                Dim OldItem As ToolStripItem = ToolstripButtonsTable(i.Key)
                Dim NewItem As ToolStripItem = i.Value
                ' An item already swapped in is left alone; an item not on the toolbar is only
                ' recorded in the table.
                If TlbMain.Items.Contains(OldItem) And OldItem IsNot NewItem Then

                    NewItem.ToolTipText = OldItem.ToolTipText

                    TlbMain.Items.Insert(TlbMain.Items.IndexOf(OldItem), NewItem)
                    TlbMain.Items.Remove(OldItem)

                End If

                ToolstripButtonsTable(i.Key) = NewItem

                ToolstripButtonsTable(i.Key).Visible = True
                ToolstripButtonsTable(i.Key).Enabled = True
            Next

        End If

        ' Placeholder keys the panel did not supply are disabled but stay visible. With no visible
        ' panel, lst stays empty and all three are disabled; a panel offering only EntityListPrint
        ' leaves Export and MassMail disabled. Items a previous panel swapped in remain on the
        ' toolbar, disabled.
        For Each k As String In ToolstripButtonsEntityList.Except(lst.Keys)
            ToolstripButtonsTable(k).Enabled = False
            ToolstripButtonsTable(k).Visible = True
        Next

    End Sub

    Private Sub LoadWindowDropDown(ByVal sender As Object, ByVal e As EventArgs) Handles MnuMainWindow.DropDownOpening

        ' The first four drop-down entries are fixed. Disposing an item removes it from the
        ' collection, so index 4 always holds the next generated entry until only the four remain.
        Do While MnuMainWindow.DropDownItems.Count > 4

            MnuMainWindow.DropDownItems(4).Dispose()

        Loop

        ' The first nine lists get an & mnemonic from 1 to 9; with twelve lists, the last three
        ' show only their text. Each entry's click shows its list, and its icon and text come from
        ' the panel cast to Form.
        Dim I As Integer = 1

        Dim lists As IEnumerable(Of PanBase) = EntityPanelPool.GetAllLists


        For Each lst As PanBase In lists

            Dim win As New ToolStripMenuItem(Nothing, DirectCast(lst, Form).Icon.ToBitmap, Sub() lst.Show())

            If I < 10 Then
                win.Text = String.Format("&{0} - {1}", I, DirectCast(lst, Form).Text)
                I = I + 1
            Else
                win.Text = DirectCast(lst, Form).Text
            End If

            MnuMainWindow.DropDownItems.Add(win)

        Next


        ' With no lists, a single italic placeholder entry says so.
        If lists.Count = 0 Then

            Dim win As New ToolStripMenuItem(My.Resources.CommonLanguage.MenuViewNoWindowsPresent)
            win.Font = New System.Drawing.Font(win.Font, System.Drawing.FontStyle.Italic)

            MnuMainWindow.DropDownItems.Add(win)

        End If


    End Sub


#End Region


End Class

End Namespace
