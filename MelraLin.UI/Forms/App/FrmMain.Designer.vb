Namespace Forms.App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Dim DockPanelSkin1 As WeifenLuo.WinFormsUI.Docking.DockPanelSkin = New WeifenLuo.WinFormsUI.Docking.DockPanelSkin
        Dim AutoHideStripSkin1 As WeifenLuo.WinFormsUI.Docking.AutoHideStripSkin = New WeifenLuo.WinFormsUI.Docking.AutoHideStripSkin
        Dim DockPanelGradient1 As WeifenLuo.WinFormsUI.Docking.DockPanelGradient = New WeifenLuo.WinFormsUI.Docking.DockPanelGradient
        Dim TabGradient1 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient
        Dim DockPaneStripSkin1 As WeifenLuo.WinFormsUI.Docking.DockPaneStripSkin = New WeifenLuo.WinFormsUI.Docking.DockPaneStripSkin
        Dim DockPaneStripGradient1 As WeifenLuo.WinFormsUI.Docking.DockPaneStripGradient = New WeifenLuo.WinFormsUI.Docking.DockPaneStripGradient
        Dim TabGradient2 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient
        Dim DockPanelGradient2 As WeifenLuo.WinFormsUI.Docking.DockPanelGradient = New WeifenLuo.WinFormsUI.Docking.DockPanelGradient
        Dim TabGradient3 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient
        Dim DockPaneStripToolWindowGradient1 As WeifenLuo.WinFormsUI.Docking.DockPaneStripToolWindowGradient = New WeifenLuo.WinFormsUI.Docking.DockPaneStripToolWindowGradient
        Dim TabGradient4 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient
        Dim TabGradient5 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient
        Dim DockPanelGradient3 As WeifenLuo.WinFormsUI.Docking.DockPanelGradient = New WeifenLuo.WinFormsUI.Docking.DockPanelGradient
        Dim TabGradient6 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient
        Dim TabGradient7 As WeifenLuo.WinFormsUI.Docking.TabGradient = New WeifenLuo.WinFormsUI.Docking.TabGradient
        Me.DocMain = New WeifenLuo.WinFormsUI.Docking.DockPanel
        Me.StaMain = New System.Windows.Forms.StatusStrip
        Me.StaMainSep = New System.Windows.Forms.ToolStripStatusLabel
        Me.StaMainCaps = New MelraLin.UI.Components.Controls.ToolStripItems.ToolStripStatusLabelCaps
        Me.StaMainCheckingUpdate = New System.Windows.Forms.ToolStripStatusLabel
        Me.MnuMain = New System.Windows.Forms.MenuStrip
        Me.MnuMainFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainFileNewAddressBook = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainFileOpenAddressBook = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainFileCloseAddressBook = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainFileSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainFileAddressBook = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainFileAddressBookAddNewItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainFileAddressBookSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainFileAddressBookManageTags = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainFileAddressBookManageCategories = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainFileAddressBookManageIcons = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainFileAddressBookSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainFileAddressBookCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainFileSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainFileImport = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainFileSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainFileSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainView = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewEntityList = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewEntityListGrid = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewEntityListGridNone = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewEntityListGridSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainViewEntityListGridBoth = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewEntityListGridSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainViewEntityListGridVertical = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewEntityListGridHorizontal = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewEntityListSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainViewEntityListFullView = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainViewSummary = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewSummaryEnable = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewSummarySep1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainViewSummaryGrid = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewSummarySep2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainViewSummaryShowCategories = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewSummaryShowPicture = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewTree = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewTreeEnable = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainViewRefreshList = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainViewQuickSearch = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainViewSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainViewReverseSelection = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainExtra = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainExtraApplicationSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainExtraSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainExtraAddressbookSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainExtraColumnDefaults = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainExtraSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainExtraResetLayout = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainExtraSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainExtraCreateShortcutDesktop = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainWindowCloseCurrent = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainWindowCloseAll = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainWindowCloseAllButThis = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainWindowSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainHelpGoToDoc = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainHelpSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainHelpVisitWebsite = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainHelpVisitSupport = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainHelpSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainHelpOpenAppDir = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainHelpOpenDataDir = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainHelpOpenAddressbookDir = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainHelpSep5 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainHelpDonate = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainHelpSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainHelpAutoUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainHelpSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuMainHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMainDebug = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuDebugForceWelcomWizard = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuDebugSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuDebugShowCurrentCommandLineParms = New System.Windows.Forms.ToolStripMenuItem
        Me.TlbMain = New System.Windows.Forms.ToolStrip
        Me.NtiAutoUpdate = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MnuMainRecentlyOpened = New MelraLin.UI.Controls.ContextMenus.ContextMenuRecentlyOpened
        Me.CntDatabaseLayout = New MelraLin.UI.Controls.Layout.DatabaseLayoutExtender(Me.components)
        Me.StaMain.SuspendLayout()
        Me.MnuMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'DocMain
        '
        Me.DocMain.ActiveAutoHideContent = Nothing
        Me.DocMain.AllowEndUserDocking = False
        Me.DocMain.AllowEndUserNestedDocking = False
        resources.ApplyResources(Me.DocMain, "DocMain")
        Me.DocMain.DockBackColor = System.Drawing.SystemColors.Control
        Me.DocMain.Name = "DocMain"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.DocMain, False)
        Me.DocMain.ShowDocumentIcon = True
        DockPanelGradient1.EndColor = System.Drawing.SystemColors.ControlLight
        DockPanelGradient1.StartColor = System.Drawing.SystemColors.ControlLight
        AutoHideStripSkin1.DockStripGradient = DockPanelGradient1
        TabGradient1.EndColor = System.Drawing.SystemColors.Control
        TabGradient1.StartColor = System.Drawing.SystemColors.Control
        TabGradient1.TextColor = System.Drawing.SystemColors.ControlDarkDark
        AutoHideStripSkin1.TabGradient = TabGradient1
        AutoHideStripSkin1.TextFont = New System.Drawing.Font("Tahoma", 8.25!)
        DockPanelSkin1.AutoHideStripSkin = AutoHideStripSkin1
        TabGradient2.EndColor = System.Drawing.SystemColors.ControlLightLight
        TabGradient2.StartColor = System.Drawing.SystemColors.ControlLightLight
        TabGradient2.TextColor = System.Drawing.SystemColors.ControlText
        DockPaneStripGradient1.ActiveTabGradient = TabGradient2
        DockPanelGradient2.EndColor = System.Drawing.SystemColors.Control
        DockPanelGradient2.StartColor = System.Drawing.SystemColors.Control
        DockPaneStripGradient1.DockStripGradient = DockPanelGradient2
        TabGradient3.EndColor = System.Drawing.SystemColors.ControlLight
        TabGradient3.StartColor = System.Drawing.SystemColors.ControlLight
        TabGradient3.TextColor = System.Drawing.SystemColors.ControlText
        DockPaneStripGradient1.InactiveTabGradient = TabGradient3
        DockPaneStripSkin1.DocumentGradient = DockPaneStripGradient1
        DockPaneStripSkin1.TextFont = New System.Drawing.Font("Tahoma", 8.25!)
        TabGradient4.EndColor = System.Drawing.SystemColors.ActiveCaption
        TabGradient4.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        TabGradient4.StartColor = System.Drawing.SystemColors.GradientActiveCaption
        TabGradient4.TextColor = System.Drawing.SystemColors.ActiveCaptionText
        DockPaneStripToolWindowGradient1.ActiveCaptionGradient = TabGradient4
        TabGradient5.EndColor = System.Drawing.SystemColors.Control
        TabGradient5.StartColor = System.Drawing.SystemColors.Control
        TabGradient5.TextColor = System.Drawing.SystemColors.ControlText
        DockPaneStripToolWindowGradient1.ActiveTabGradient = TabGradient5
        DockPanelGradient3.EndColor = System.Drawing.SystemColors.ControlLight
        DockPanelGradient3.StartColor = System.Drawing.SystemColors.ControlLight
        DockPaneStripToolWindowGradient1.DockStripGradient = DockPanelGradient3
        TabGradient6.EndColor = System.Drawing.SystemColors.InactiveCaption
        TabGradient6.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        TabGradient6.StartColor = System.Drawing.SystemColors.GradientInactiveCaption
        TabGradient6.TextColor = System.Drawing.SystemColors.InactiveCaptionText
        DockPaneStripToolWindowGradient1.InactiveCaptionGradient = TabGradient6
        TabGradient7.EndColor = System.Drawing.Color.Transparent
        TabGradient7.StartColor = System.Drawing.Color.Transparent
        TabGradient7.TextColor = System.Drawing.SystemColors.ControlDarkDark
        DockPaneStripToolWindowGradient1.InactiveTabGradient = TabGradient7
        DockPaneStripSkin1.ToolWindowGradient = DockPaneStripToolWindowGradient1
        DockPanelSkin1.DockPaneStripSkin = DockPaneStripSkin1
        Me.DocMain.Theme = New Global.MelraLin.Stubs.Docking.PlainTheme(DockPanelSkin1)
        '
        'StaMain
        '
        Me.StaMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaMainSep, Me.StaMainCaps, Me.StaMainCheckingUpdate})
        resources.ApplyResources(Me.StaMain, "StaMain")
        Me.StaMain.Name = "StaMain"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.StaMain, False)
        '
        'StaMainSep
        '
        resources.ApplyResources(Me.StaMainSep, "StaMainSep")
        Me.StaMainSep.Name = "StaMainSep"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.StaMainSep, False)
        Me.StaMainSep.Spring = True
        '
        'StaMainCaps
        '
        resources.ApplyResources(Me.StaMainCaps, "StaMainCaps")
        Me.StaMainCaps.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StaMainCaps.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StaMainCaps.Name = "StaMainCaps"
        Me.StaMainCaps.ParentForm = Me
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.StaMainCaps, False)
        '
        'StaMainCheckingUpdate
        '
        resources.ApplyResources(Me.StaMainCheckingUpdate, "StaMainCheckingUpdate")
        Me.StaMainCheckingUpdate.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StaMainCheckingUpdate.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.StaMainCheckingUpdate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.StaMainCheckingUpdate.Name = "StaMainCheckingUpdate"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.StaMainCheckingUpdate, False)
        '
        'MnuMain
        '
        Me.MnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMainFile, Me.MnuMainView, Me.MnuMainExtra, Me.MnuMainWindow, Me.MnuMainHelp, Me.MnuMainDebug})
        resources.ApplyResources(Me.MnuMain, "MnuMain")
        Me.MnuMain.Name = "MnuMain"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMain, False)
        '
        'MnuMainFile
        '
        Me.MnuMainFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMainFileNewAddressBook, Me.MnuMainFileOpenAddressBook, Me.MnuMainFileCloseAddressBook, Me.MnuMainFileSep1, Me.MnuMainFileAddressBook, Me.MnuMainFileSep2, Me.MnuMainFileImport, Me.MnuMainFileSep3, Me.MnuMainRecentlyOpened, Me.MnuMainFileSep4, Me.MnuMainFileExit})
        Me.MnuMainFile.Name = "MnuMainFile"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFile, False)
        resources.ApplyResources(Me.MnuMainFile, "MnuMainFile")
        '
        'MnuMainFileNewAddressBook
        '
        resources.ApplyResources(Me.MnuMainFileNewAddressBook, "MnuMainFileNewAddressBook")
        Me.MnuMainFileNewAddressBook.Name = "MnuMainFileNewAddressBook"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileNewAddressBook, False)
        '
        'MnuMainFileOpenAddressBook
        '
        resources.ApplyResources(Me.MnuMainFileOpenAddressBook, "MnuMainFileOpenAddressBook")
        Me.MnuMainFileOpenAddressBook.Name = "MnuMainFileOpenAddressBook"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileOpenAddressBook, False)
        '
        'MnuMainFileCloseAddressBook
        '
        resources.ApplyResources(Me.MnuMainFileCloseAddressBook, "MnuMainFileCloseAddressBook")
        Me.MnuMainFileCloseAddressBook.Name = "MnuMainFileCloseAddressBook"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileCloseAddressBook, True)
        '
        'MnuMainFileSep1
        '
        Me.MnuMainFileSep1.Name = "MnuMainFileSep1"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileSep1, False)
        resources.ApplyResources(Me.MnuMainFileSep1, "MnuMainFileSep1")
        '
        'MnuMainFileAddressBook
        '
        Me.MnuMainFileAddressBook.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMainFileAddressBookAddNewItem, Me.MnuMainFileAddressBookSep1, Me.MnuMainFileAddressBookManageTags, Me.MnuMainFileAddressBookManageCategories, Me.MnuMainFileAddressBookManageIcons, Me.MnuMainFileAddressBookSep2, Me.MnuMainFileAddressBookCopy})
        resources.ApplyResources(Me.MnuMainFileAddressBook, "MnuMainFileAddressBook")
        Me.MnuMainFileAddressBook.Name = "MnuMainFileAddressBook"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileAddressBook, True)
        '
        'MnuMainFileAddressBookAddNewItem
        '
        resources.ApplyResources(Me.MnuMainFileAddressBookAddNewItem, "MnuMainFileAddressBookAddNewItem")
        Me.MnuMainFileAddressBookAddNewItem.Name = "MnuMainFileAddressBookAddNewItem"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileAddressBookAddNewItem, True)
        '
        'MnuMainFileAddressBookSep1
        '
        Me.MnuMainFileAddressBookSep1.Name = "MnuMainFileAddressBookSep1"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileAddressBookSep1, False)
        resources.ApplyResources(Me.MnuMainFileAddressBookSep1, "MnuMainFileAddressBookSep1")
        '
        'MnuMainFileAddressBookManageTags
        '
        resources.ApplyResources(Me.MnuMainFileAddressBookManageTags, "MnuMainFileAddressBookManageTags")
        Me.MnuMainFileAddressBookManageTags.Name = "MnuMainFileAddressBookManageTags"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileAddressBookManageTags, True)
        '
        'MnuMainFileAddressBookManageCategories
        '
        resources.ApplyResources(Me.MnuMainFileAddressBookManageCategories, "MnuMainFileAddressBookManageCategories")
        Me.MnuMainFileAddressBookManageCategories.Name = "MnuMainFileAddressBookManageCategories"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileAddressBookManageCategories, True)
        '
        'MnuMainFileAddressBookManageIcons
        '
        resources.ApplyResources(Me.MnuMainFileAddressBookManageIcons, "MnuMainFileAddressBookManageIcons")
        Me.MnuMainFileAddressBookManageIcons.Name = "MnuMainFileAddressBookManageIcons"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileAddressBookManageIcons, True)
        '
        'MnuMainFileAddressBookSep2
        '
        Me.MnuMainFileAddressBookSep2.Name = "MnuMainFileAddressBookSep2"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileAddressBookSep2, False)
        resources.ApplyResources(Me.MnuMainFileAddressBookSep2, "MnuMainFileAddressBookSep2")
        '
        'MnuMainFileAddressBookCopy
        '
        resources.ApplyResources(Me.MnuMainFileAddressBookCopy, "MnuMainFileAddressBookCopy")
        Me.MnuMainFileAddressBookCopy.Name = "MnuMainFileAddressBookCopy"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileAddressBookCopy, True)
        '
        'MnuMainFileSep2
        '
        Me.MnuMainFileSep2.Name = "MnuMainFileSep2"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileSep2, False)
        resources.ApplyResources(Me.MnuMainFileSep2, "MnuMainFileSep2")
        '
        'MnuMainFileImport
        '
        Me.MnuMainFileImport.Name = "MnuMainFileImport"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileImport, True)
        resources.ApplyResources(Me.MnuMainFileImport, "MnuMainFileImport")
        '
        'MnuMainFileSep3
        '
        Me.MnuMainFileSep3.Name = "MnuMainFileSep3"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileSep3, False)
        resources.ApplyResources(Me.MnuMainFileSep3, "MnuMainFileSep3")
        '
        'MnuMainFileSep4
        '
        Me.MnuMainFileSep4.Name = "MnuMainFileSep4"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileSep4, False)
        resources.ApplyResources(Me.MnuMainFileSep4, "MnuMainFileSep4")
        '
        'MnuMainFileExit
        '
        Me.MnuMainFileExit.Name = "MnuMainFileExit"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainFileExit, False)
        resources.ApplyResources(Me.MnuMainFileExit, "MnuMainFileExit")
        '
        'MnuMainView
        '
        Me.MnuMainView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMainViewEntityList, Me.MnuMainViewSep1, Me.MnuMainViewSummary, Me.MnuMainViewTree, Me.MnuMainViewSep2, Me.MnuMainViewRefreshList, Me.MnuMainViewSep3, Me.MnuMainViewQuickSearch, Me.MnuMainViewSep4, Me.MnuMainViewSelectAll, Me.MnuMainViewReverseSelection})
        Me.MnuMainView.Name = "MnuMainView"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainView, False)
        resources.ApplyResources(Me.MnuMainView, "MnuMainView")
        '
        'MnuMainViewEntityList
        '
        Me.MnuMainViewEntityList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMainViewEntityListGrid, Me.MnuMainViewEntityListSep1, Me.MnuMainViewEntityListFullView})
        resources.ApplyResources(Me.MnuMainViewEntityList, "MnuMainViewEntityList")
        Me.MnuMainViewEntityList.Name = "MnuMainViewEntityList"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewEntityList, True)
        '
        'MnuMainViewEntityListGrid
        '
        resources.ApplyResources(Me.MnuMainViewEntityListGrid, "MnuMainViewEntityListGrid")
        Me.MnuMainViewEntityListGrid.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMainViewEntityListGridNone, Me.MnuMainViewEntityListGridSep2, Me.MnuMainViewEntityListGridBoth, Me.MnuMainViewEntityListGridSep1, Me.MnuMainViewEntityListGridVertical, Me.MnuMainViewEntityListGridHorizontal})
        Me.MnuMainViewEntityListGrid.Name = "MnuMainViewEntityListGrid"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewEntityListGrid, False)
        '
        'MnuMainViewEntityListGridNone
        '
        Me.MnuMainViewEntityListGridNone.Name = "MnuMainViewEntityListGridNone"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewEntityListGridNone, False)
        resources.ApplyResources(Me.MnuMainViewEntityListGridNone, "MnuMainViewEntityListGridNone")
        '
        'MnuMainViewEntityListGridSep2
        '
        Me.MnuMainViewEntityListGridSep2.Name = "MnuMainViewEntityListGridSep2"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewEntityListGridSep2, False)
        resources.ApplyResources(Me.MnuMainViewEntityListGridSep2, "MnuMainViewEntityListGridSep2")
        '
        'MnuMainViewEntityListGridBoth
        '
        Me.MnuMainViewEntityListGridBoth.Name = "MnuMainViewEntityListGridBoth"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewEntityListGridBoth, False)
        resources.ApplyResources(Me.MnuMainViewEntityListGridBoth, "MnuMainViewEntityListGridBoth")
        '
        'MnuMainViewEntityListGridSep1
        '
        Me.MnuMainViewEntityListGridSep1.Name = "MnuMainViewEntityListGridSep1"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewEntityListGridSep1, False)
        resources.ApplyResources(Me.MnuMainViewEntityListGridSep1, "MnuMainViewEntityListGridSep1")
        '
        'MnuMainViewEntityListGridVertical
        '
        Me.MnuMainViewEntityListGridVertical.Name = "MnuMainViewEntityListGridVertical"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewEntityListGridVertical, False)
        resources.ApplyResources(Me.MnuMainViewEntityListGridVertical, "MnuMainViewEntityListGridVertical")
        '
        'MnuMainViewEntityListGridHorizontal
        '
        Me.MnuMainViewEntityListGridHorizontal.Name = "MnuMainViewEntityListGridHorizontal"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewEntityListGridHorizontal, False)
        resources.ApplyResources(Me.MnuMainViewEntityListGridHorizontal, "MnuMainViewEntityListGridHorizontal")
        '
        'MnuMainViewEntityListSep1
        '
        Me.MnuMainViewEntityListSep1.Name = "MnuMainViewEntityListSep1"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewEntityListSep1, False)
        resources.ApplyResources(Me.MnuMainViewEntityListSep1, "MnuMainViewEntityListSep1")
        '
        'MnuMainViewEntityListFullView
        '
        resources.ApplyResources(Me.MnuMainViewEntityListFullView, "MnuMainViewEntityListFullView")
        Me.MnuMainViewEntityListFullView.Name = "MnuMainViewEntityListFullView"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewEntityListFullView, False)
        '
        'MnuMainViewSep1
        '
        Me.MnuMainViewSep1.Name = "MnuMainViewSep1"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewSep1, False)
        resources.ApplyResources(Me.MnuMainViewSep1, "MnuMainViewSep1")
        '
        'MnuMainViewSummary
        '
        Me.MnuMainViewSummary.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMainViewSummaryEnable, Me.MnuMainViewSummarySep1, Me.MnuMainViewSummaryGrid, Me.MnuMainViewSummarySep2, Me.MnuMainViewSummaryShowCategories, Me.MnuMainViewSummaryShowPicture})
        Me.MnuMainViewSummary.Name = "MnuMainViewSummary"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewSummary, True)
        resources.ApplyResources(Me.MnuMainViewSummary, "MnuMainViewSummary")
        '
        'MnuMainViewSummaryEnable
        '
        Me.MnuMainViewSummaryEnable.CheckOnClick = True
        Me.MnuMainViewSummaryEnable.Name = "MnuMainViewSummaryEnable"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewSummaryEnable, False)
        resources.ApplyResources(Me.MnuMainViewSummaryEnable, "MnuMainViewSummaryEnable")
        '
        'MnuMainViewSummarySep1
        '
        Me.MnuMainViewSummarySep1.Name = "MnuMainViewSummarySep1"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewSummarySep1, False)
        resources.ApplyResources(Me.MnuMainViewSummarySep1, "MnuMainViewSummarySep1")
        '
        'MnuMainViewSummaryGrid
        '
        Me.MnuMainViewSummaryGrid.CheckOnClick = True
        resources.ApplyResources(Me.MnuMainViewSummaryGrid, "MnuMainViewSummaryGrid")
        Me.MnuMainViewSummaryGrid.Name = "MnuMainViewSummaryGrid"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewSummaryGrid, False)
        '
        'MnuMainViewSummarySep2
        '
        Me.MnuMainViewSummarySep2.Name = "MnuMainViewSummarySep2"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewSummarySep2, False)
        resources.ApplyResources(Me.MnuMainViewSummarySep2, "MnuMainViewSummarySep2")
        '
        'MnuMainViewSummaryShowCategories
        '
        Me.MnuMainViewSummaryShowCategories.CheckOnClick = True
        resources.ApplyResources(Me.MnuMainViewSummaryShowCategories, "MnuMainViewSummaryShowCategories")
        Me.MnuMainViewSummaryShowCategories.Name = "MnuMainViewSummaryShowCategories"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewSummaryShowCategories, False)
        '
        'MnuMainViewSummaryShowPicture
        '
        Me.MnuMainViewSummaryShowPicture.CheckOnClick = True
        resources.ApplyResources(Me.MnuMainViewSummaryShowPicture, "MnuMainViewSummaryShowPicture")
        Me.MnuMainViewSummaryShowPicture.Name = "MnuMainViewSummaryShowPicture"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewSummaryShowPicture, False)
        '
        'MnuMainViewTree
        '
        Me.MnuMainViewTree.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMainViewTreeEnable})
        Me.MnuMainViewTree.Name = "MnuMainViewTree"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewTree, True)
        resources.ApplyResources(Me.MnuMainViewTree, "MnuMainViewTree")
        '
        'MnuMainViewTreeEnable
        '
        Me.MnuMainViewTreeEnable.CheckOnClick = True
        Me.MnuMainViewTreeEnable.Name = "MnuMainViewTreeEnable"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewTreeEnable, True)
        resources.ApplyResources(Me.MnuMainViewTreeEnable, "MnuMainViewTreeEnable")
        '
        'MnuMainViewSep2
        '
        Me.MnuMainViewSep2.Name = "MnuMainViewSep2"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewSep2, False)
        resources.ApplyResources(Me.MnuMainViewSep2, "MnuMainViewSep2")
        '
        'MnuMainViewRefreshList
        '
        resources.ApplyResources(Me.MnuMainViewRefreshList, "MnuMainViewRefreshList")
        Me.MnuMainViewRefreshList.Name = "MnuMainViewRefreshList"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewRefreshList, True)
        '
        'MnuMainViewSep3
        '
        Me.MnuMainViewSep3.Name = "MnuMainViewSep3"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewSep3, False)
        resources.ApplyResources(Me.MnuMainViewSep3, "MnuMainViewSep3")
        '
        'MnuMainViewQuickSearch
        '
        resources.ApplyResources(Me.MnuMainViewQuickSearch, "MnuMainViewQuickSearch")
        Me.MnuMainViewQuickSearch.Name = "MnuMainViewQuickSearch"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewQuickSearch, True)
        '
        'MnuMainViewSep4
        '
        Me.MnuMainViewSep4.Name = "MnuMainViewSep4"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewSep4, False)
        resources.ApplyResources(Me.MnuMainViewSep4, "MnuMainViewSep4")
        '
        'MnuMainViewSelectAll
        '
        Me.MnuMainViewSelectAll.Name = "MnuMainViewSelectAll"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewSelectAll, True)
        resources.ApplyResources(Me.MnuMainViewSelectAll, "MnuMainViewSelectAll")
        '
        'MnuMainViewReverseSelection
        '
        resources.ApplyResources(Me.MnuMainViewReverseSelection, "MnuMainViewReverseSelection")
        Me.MnuMainViewReverseSelection.Name = "MnuMainViewReverseSelection"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainViewReverseSelection, True)
        '
        'MnuMainExtra
        '
        Me.MnuMainExtra.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMainExtraApplicationSettings, Me.MnuMainExtraSep1, Me.MnuMainExtraAddressbookSettings, Me.MnuMainExtraColumnDefaults, Me.MnuMainExtraSep2, Me.MnuMainExtraResetLayout, Me.MnuMainExtraSep3, Me.MnuMainExtraCreateShortcutDesktop})
        Me.MnuMainExtra.Name = "MnuMainExtra"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainExtra, False)
        resources.ApplyResources(Me.MnuMainExtra, "MnuMainExtra")
        '
        'MnuMainExtraApplicationSettings
        '
        resources.ApplyResources(Me.MnuMainExtraApplicationSettings, "MnuMainExtraApplicationSettings")
        Me.MnuMainExtraApplicationSettings.Name = "MnuMainExtraApplicationSettings"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainExtraApplicationSettings, False)
        '
        'MnuMainExtraSep1
        '
        Me.MnuMainExtraSep1.Name = "MnuMainExtraSep1"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainExtraSep1, False)
        resources.ApplyResources(Me.MnuMainExtraSep1, "MnuMainExtraSep1")
        '
        'MnuMainExtraAddressbookSettings
        '
        Me.MnuMainExtraAddressbookSettings.Name = "MnuMainExtraAddressbookSettings"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainExtraAddressbookSettings, True)
        resources.ApplyResources(Me.MnuMainExtraAddressbookSettings, "MnuMainExtraAddressbookSettings")
        '
        'MnuMainExtraColumnDefaults
        '
        resources.ApplyResources(Me.MnuMainExtraColumnDefaults, "MnuMainExtraColumnDefaults")
        Me.MnuMainExtraColumnDefaults.Name = "MnuMainExtraColumnDefaults"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainExtraColumnDefaults, True)
        '
        'MnuMainExtraSep2
        '
        Me.MnuMainExtraSep2.Name = "MnuMainExtraSep2"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainExtraSep2, False)
        resources.ApplyResources(Me.MnuMainExtraSep2, "MnuMainExtraSep2")
        '
        'MnuMainExtraResetLayout
        '
        resources.ApplyResources(Me.MnuMainExtraResetLayout, "MnuMainExtraResetLayout")
        Me.MnuMainExtraResetLayout.Name = "MnuMainExtraResetLayout"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainExtraResetLayout, False)
        '
        'MnuMainExtraSep3
        '
        Me.MnuMainExtraSep3.Name = "MnuMainExtraSep3"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainExtraSep3, False)
        resources.ApplyResources(Me.MnuMainExtraSep3, "MnuMainExtraSep3")
        '
        'MnuMainExtraCreateShortcutDesktop
        '
        resources.ApplyResources(Me.MnuMainExtraCreateShortcutDesktop, "MnuMainExtraCreateShortcutDesktop")
        Me.MnuMainExtraCreateShortcutDesktop.Name = "MnuMainExtraCreateShortcutDesktop"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainExtraCreateShortcutDesktop, True)
        '
        'MnuMainWindow
        '
        Me.MnuMainWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMainWindowCloseCurrent, Me.MnuMainWindowCloseAll, Me.MnuMainWindowCloseAllButThis, Me.MnuMainWindowSep1})
        Me.MnuMainWindow.Name = "MnuMainWindow"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainWindow, True)
        resources.ApplyResources(Me.MnuMainWindow, "MnuMainWindow")
        '
        'MnuMainWindowCloseCurrent
        '
        resources.ApplyResources(Me.MnuMainWindowCloseCurrent, "MnuMainWindowCloseCurrent")
        Me.MnuMainWindowCloseCurrent.Name = "MnuMainWindowCloseCurrent"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainWindowCloseCurrent, False)
        '
        'MnuMainWindowCloseAll
        '
        resources.ApplyResources(Me.MnuMainWindowCloseAll, "MnuMainWindowCloseAll")
        Me.MnuMainWindowCloseAll.Name = "MnuMainWindowCloseAll"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainWindowCloseAll, False)
        '
        'MnuMainWindowCloseAllButThis
        '
        Me.MnuMainWindowCloseAllButThis.Name = "MnuMainWindowCloseAllButThis"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainWindowCloseAllButThis, False)
        resources.ApplyResources(Me.MnuMainWindowCloseAllButThis, "MnuMainWindowCloseAllButThis")
        '
        'MnuMainWindowSep1
        '
        Me.MnuMainWindowSep1.Name = "MnuMainWindowSep1"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainWindowSep1, False)
        resources.ApplyResources(Me.MnuMainWindowSep1, "MnuMainWindowSep1")
        '
        'MnuMainHelp
        '
        Me.MnuMainHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMainHelpGoToDoc, Me.MnuMainHelpSep1, Me.MnuMainHelpVisitWebsite, Me.MnuMainHelpVisitSupport, Me.MnuMainHelpSep2, Me.MnuMainHelpOpenAppDir, Me.MnuMainHelpOpenDataDir, Me.MnuMainHelpOpenAddressbookDir, Me.MnuMainHelpSep5, Me.MnuMainHelpDonate, Me.MnuMainHelpSep3, Me.MnuMainHelpAutoUpdate, Me.MnuMainHelpSep4, Me.MnuMainHelpAbout})
        Me.MnuMainHelp.Name = "MnuMainHelp"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelp, False)
        resources.ApplyResources(Me.MnuMainHelp, "MnuMainHelp")
        '
        'MnuMainHelpGoToDoc
        '
        resources.ApplyResources(Me.MnuMainHelpGoToDoc, "MnuMainHelpGoToDoc")
        Me.MnuMainHelpGoToDoc.Name = "MnuMainHelpGoToDoc"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelpGoToDoc, False)
        '
        'MnuMainHelpSep1
        '
        Me.MnuMainHelpSep1.Name = "MnuMainHelpSep1"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelpSep1, False)
        resources.ApplyResources(Me.MnuMainHelpSep1, "MnuMainHelpSep1")
        '
        'MnuMainHelpVisitWebsite
        '
        Me.MnuMainHelpVisitWebsite.Name = "MnuMainHelpVisitWebsite"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelpVisitWebsite, False)
        resources.ApplyResources(Me.MnuMainHelpVisitWebsite, "MnuMainHelpVisitWebsite")
        '
        'MnuMainHelpVisitSupport
        '
        Me.MnuMainHelpVisitSupport.Name = "MnuMainHelpVisitSupport"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelpVisitSupport, False)
        resources.ApplyResources(Me.MnuMainHelpVisitSupport, "MnuMainHelpVisitSupport")
        '
        'MnuMainHelpSep2
        '
        Me.MnuMainHelpSep2.Name = "MnuMainHelpSep2"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelpSep2, False)
        resources.ApplyResources(Me.MnuMainHelpSep2, "MnuMainHelpSep2")
        '
        'MnuMainHelpOpenAppDir
        '
        Me.MnuMainHelpOpenAppDir.Name = "MnuMainHelpOpenAppDir"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelpOpenAppDir, False)
        resources.ApplyResources(Me.MnuMainHelpOpenAppDir, "MnuMainHelpOpenAppDir")
        '
        'MnuMainHelpOpenDataDir
        '
        Me.MnuMainHelpOpenDataDir.Name = "MnuMainHelpOpenDataDir"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelpOpenDataDir, False)
        resources.ApplyResources(Me.MnuMainHelpOpenDataDir, "MnuMainHelpOpenDataDir")
        '
        'MnuMainHelpOpenAddressbookDir
        '
        Me.MnuMainHelpOpenAddressbookDir.Name = "MnuMainHelpOpenAddressbookDir"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelpOpenAddressbookDir, True)
        resources.ApplyResources(Me.MnuMainHelpOpenAddressbookDir, "MnuMainHelpOpenAddressbookDir")
        '
        'MnuMainHelpSep5
        '
        Me.MnuMainHelpSep5.Name = "MnuMainHelpSep5"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelpSep5, False)
        resources.ApplyResources(Me.MnuMainHelpSep5, "MnuMainHelpSep5")
        '
        'MnuMainHelpDonate
        '
        resources.ApplyResources(Me.MnuMainHelpDonate, "MnuMainHelpDonate")
        Me.MnuMainHelpDonate.Name = "MnuMainHelpDonate"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelpDonate, False)
        '
        'MnuMainHelpSep3
        '
        Me.MnuMainHelpSep3.Name = "MnuMainHelpSep3"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelpSep3, False)
        resources.ApplyResources(Me.MnuMainHelpSep3, "MnuMainHelpSep3")
        '
        'MnuMainHelpAutoUpdate
        '
        resources.ApplyResources(Me.MnuMainHelpAutoUpdate, "MnuMainHelpAutoUpdate")
        Me.MnuMainHelpAutoUpdate.Name = "MnuMainHelpAutoUpdate"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelpAutoUpdate, False)
        '
        'MnuMainHelpSep4
        '
        Me.MnuMainHelpSep4.Name = "MnuMainHelpSep4"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelpSep4, False)
        resources.ApplyResources(Me.MnuMainHelpSep4, "MnuMainHelpSep4")
        '
        'MnuMainHelpAbout
        '
        resources.ApplyResources(Me.MnuMainHelpAbout, "MnuMainHelpAbout")
        Me.MnuMainHelpAbout.Name = "MnuMainHelpAbout"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainHelpAbout, False)
        '
        'MnuMainDebug
        '
        Me.MnuMainDebug.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MnuMainDebug.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuDebugForceWelcomWizard, Me.MnuDebugSep1, Me.MnuDebugShowCurrentCommandLineParms})
        Me.MnuMainDebug.Name = "MnuMainDebug"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainDebug, False)
        resources.ApplyResources(Me.MnuMainDebug, "MnuMainDebug")
        '
        'MnuDebugForceWelcomWizard
        '
        Me.MnuDebugForceWelcomWizard.Name = "MnuDebugForceWelcomWizard"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuDebugForceWelcomWizard, False)
        resources.ApplyResources(Me.MnuDebugForceWelcomWizard, "MnuDebugForceWelcomWizard")
        '
        'MnuDebugSep1
        '
        Me.MnuDebugSep1.Name = "MnuDebugSep1"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuDebugSep1, False)
        resources.ApplyResources(Me.MnuDebugSep1, "MnuDebugSep1")
        '
        'MnuDebugShowCurrentCommandLineParms
        '
        resources.ApplyResources(Me.MnuDebugShowCurrentCommandLineParms, "MnuDebugShowCurrentCommandLineParms")
        Me.MnuDebugShowCurrentCommandLineParms.Name = "MnuDebugShowCurrentCommandLineParms"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuDebugShowCurrentCommandLineParms, False)
        '
        'TlbMain
        '
        resources.ApplyResources(Me.TlbMain, "TlbMain")
        Me.TlbMain.Name = "TlbMain"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.TlbMain, False)
        '
        'NtiAutoUpdate
        '
        resources.ApplyResources(Me.NtiAutoUpdate, "NtiAutoUpdate")
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.NtiAutoUpdate, False)
        '
        'MnuMainRecentlyOpened
        '
        resources.ApplyResources(Me.MnuMainRecentlyOpened, "MnuMainRecentlyOpened")
        Me.MnuMainRecentlyOpened.Name = "MnuMainRecentlyOpened"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.MnuMainRecentlyOpened, False)
        '
        'CntDatabaseLayout
        '
        Me.CntDatabaseLayout.IsDatabaseOpen = False
        Me.CntDatabaseLayout.SetRequiresDatabase(Me.CntDatabaseLayout, False)
        '
        'FrmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.DocMain)
        Me.Controls.Add(Me.TlbMain)
        Me.Controls.Add(Me.StaMain)
        Me.Controls.Add(Me.MnuMain)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MnuMain
        Me.Name = "FrmMain"
        Me.CntDatabaseLayout.SetRequiresDatabase(Me, False)
        Me.StaMain.ResumeLayout(False)
        Me.StaMain.PerformLayout()
        Me.MnuMain.ResumeLayout(False)
        Me.MnuMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DocMain As WeifenLuo.WinFormsUI.Docking.DockPanel
    Friend WithEvents StaMain As System.Windows.Forms.StatusStrip
    Friend WithEvents MnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuMainFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbMain As System.Windows.Forms.ToolStrip
    Friend WithEvents MnuMainFileNewAddressBook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainFileOpenAddressBook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainFileCloseAddressBook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainFileSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainFileAddressBook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainFileSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainFileImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainFileSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainFileSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CntDatabaseLayout As MelraLin.UI.Controls.Layout.DatabaseLayoutExtender
    Friend WithEvents MnuMainView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewEntityList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainViewSummary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewTree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewTreeEnable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewSummaryEnable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewSummarySep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainViewSummaryGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainExtra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainExtraApplicationSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainExtraSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainExtraAddressbookSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainExtraColumnDefaults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainFileAddressBookManageTags As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainFileAddressBookManageIcons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainFileAddressBookAddNewItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainFileAddressBookSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainFileAddressBookManageCategories As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainViewSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewReverseSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewRefreshList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainViewSummarySep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainViewSummaryShowCategories As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewSummaryShowPicture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainWindowCloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainWindowCloseAllButThis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainWindowSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainWindowCloseCurrent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainHelpGoToDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainHelpSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainHelpVisitWebsite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainHelpVisitSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainHelpSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainHelpOpenAppDir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainHelpOpenDataDir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainHelpSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainHelpAutoUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainHelpSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainHelpOpenAddressbookDir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewEntityListGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewEntityListSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainViewEntityListFullView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewEntityListGridNone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewEntityListGridSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainViewEntityListGridBoth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewEntityListGridSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainViewEntityListGridVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewEntityListGridHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainRecentlyOpened As MelraLin.UI.Controls.ContextMenus.ContextMenuRecentlyOpened
    Friend WithEvents StaMainCaps As MelraLin.UI.Components.Controls.ToolStripItems.ToolStripStatusLabelCaps
    Friend WithEvents StaMainSep As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MnuMainExtraSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainExtraCreateShortcutDesktop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainDebug As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDebugForceWelcomWizard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDebugSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuDebugShowCurrentCommandLineParms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StaMainCheckingUpdate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NtiAutoUpdate As System.Windows.Forms.NotifyIcon
    Friend WithEvents MnuMainViewQuickSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainViewSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainFileAddressBookSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainFileAddressBookCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainExtraResetLayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMainExtraSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainHelpSep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMainHelpDonate As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
