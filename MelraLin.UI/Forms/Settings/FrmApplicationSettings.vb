' Presents the application settings as a dialog that fills its controls from
' Settings.Configuration and Settings.Titles, tracks whether the user has changed anything, and
' writes every value back only when OK is pressed while the form is dirty. The constructor
' attaches each input's change event to MarkDirty before loading. Because of that, filling the
' controls can itself mark the form dirty, and the closing MarkClean call resets the flag. Every
' dirty-state change raises DirtyStateChanged, which the form handles itself to show or hide a
' status indicator. SaveSettings is called only from the OK handler.
Imports MelraLin.Domain

Namespace Forms.Settings
Public Partial Class FrmApplicationSettings
    Implements Validate.IDirty

#Region "Constructor"

    Public Sub New()
        Me.InitializeComponent()

        ' These handlers are attached before the Load calls below, so setting a control's value
        ' during loading can already fire MarkDirty.
        AddHandler ChkConfirmLeavingApplication.CheckedChanged, AddressOf MarkDirty
        AddHandler ChkConfirmUnsavedChanges.CheckedChanged, AddressOf MarkDirty
        AddHandler ChkStoreRecentlyOpened.CheckedChanged, AddressOf MarkDirty
        AddHandler ChkConfirmMail.CheckedChanged, AddressOf MarkDirty
        AddHandler ChkConfirmURL.CheckedChanged, AddressOf MarkDirty
        AddHandler ChkEnableAlternateColor.CheckedChanged, AddressOf MarkDirty
        AddHandler NupAlternateColorSpan.ValueChanged, AddressOf MarkDirty
        AddHandler CntAlternateColor.ChosenColorChanged, AddressOf MarkDirty
        AddHandler ChkEnableColorSortColumn.CheckedChanged, AddressOf MarkDirty
        AddHandler CntSortColumnColor.ChosenColorChanged, AddressOf MarkDirty
        AddHandler ChkShowSplashscreen.CheckedChanged, AddressOf MarkDirty
        AddHandler ChkAutoUpdate.CheckedChanged, AddressOf MarkDirty
        AddHandler TxtTitles.TextChanged, AddressOf MarkDirty

        ' The loads run after the handlers are attached, and the Handles-based enable/disable
        ' handlers are wired by InitializeComponent, so they also react to values set here.
        Me.LoadMessageTab()
        Me.LoadGeneralTab()
        Me.LoadColorTab()
        Me.LoadListsTab()

        ' Clears the dirty flag left by loading and raises DirtyStateChanged unconditionally, so
        ' the indicator starts hidden.
        Me.MarkClean()
    End Sub

#End Region

#Region "Dirty State"

    Private _dirtyState As Boolean
    Public Event DirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Implements Validate.IDirty.DirtyStateChanged

    ''' <summary>
    ''' The setter raises the event only on an actual change, whereas MarkClean and MarkDirty raise
    ''' it every time they are called.
    ''' </summary>
    Friend Property DirtyState() As Boolean Implements Validate.IDirty.DirtyState
        Get
            Return _dirtyState
        End Get
        Set(ByVal value As Boolean)
            If value = _dirtyState Then Return

            _dirtyState = value
            OnDirtyStateChanged()
        End Set
    End Property

    Public Function IsDirty() As Boolean Implements Validate.IDirty.IsDirty
        Return _dirtyState
    End Function

    Public Sub MarkClean() Implements Validate.IDirty.MarkClean
        _dirtyState = False
        OnDirtyStateChanged()
    End Sub

    ''' <summary>
    ''' This overload has the sender/EventArgs shape, which lets it be passed to AddHandler for the
    ''' CheckedChanged, ValueChanged, TextChanged and ChosenColorChanged events.
    ''' </summary>
    Public Sub MarkDirty(ByVal sender As Object, ByVal e As EventArgs)
        MarkDirty()
    End Sub

    ''' <summary>
    ''' The event is raised even when the form is already dirty, so every keystroke in TxtTitles
    ''' raises DirtyStateChanged again.
    ''' </summary>
    Public Sub MarkDirty() Implements Validate.IDirty.MarkDirty
        _dirtyState = True
        OnDirtyStateChanged()
    End Sub

    Public Sub OnDirtyStateChanged() Implements Validate.IDirty.OnDirtyStateChanged
        RaiseEvent DirtyStateChanged(Me, New EventArgs())
    End Sub

#End Region

#Region "Methods"

    Private Sub LoadMessageTab()
        Me.ChkConfirmLeavingApplication.Checked = MelraLin.UI.Settings.Configuration.ApplicationMessageApplicationExit
        Me.ChkConfirmUnsavedChanges.Checked = MelraLin.UI.Settings.Configuration.ApplicationMessageUnsavedData
        Me.ChkConfirmMail.Checked = MelraLin.UI.Settings.Configuration.ApplicationMessageApplicationEmail
        Me.ChkConfirmURL.Checked = MelraLin.UI.Settings.Configuration.ApplicationMessageApplicationURL
    End Sub

    Private Sub LoadGeneralTab()
        Me.ChkAutoUpdate.Checked = MelraLin.UI.Settings.Configuration.ApplicationAutoUpdateStartup
        Me.ChkShowSplashscreen.Checked = MelraLin.UI.Settings.Configuration.ApplicationShowSplashScreen
        Me.ChkStoreRecentlyOpened.Checked = MelraLin.UI.Settings.Configuration.ApplicationStoreRecentlyOpenedAddressbooks
    End Sub

    Private Sub LoadColorTab()
        Me.ChkEnableAlternateColor.Checked = MelraLin.UI.Settings.Configuration.ApplicationEntitylistAlternateColorEnable
        ' A stored span of 0 is skipped, so the NumericUpDown keeps its designer value instead of
        ' being set to 0.
        If MelraLin.UI.Settings.Configuration.ApplicationEntitylistAlternateColorSpan <> 0 Then
            Me.NupAlternateColorSpan.Value = MelraLin.UI.Settings.Configuration.ApplicationEntitylistAlternateColorSpan
        End If
        Me.CntAlternateColor.ChosenColor = MelraLin.UI.Settings.Configuration.ApplicationEntitylistAlternateColor
        Me.ChkEnableColorSortColumn.Checked = MelraLin.UI.Settings.Configuration.ApplicationEntitylistSortColumnMark
        Me.CntSortColumnColor.ChosenColor = MelraLin.UI.Settings.Configuration.ApplicationEntitylistSortColumnColor
    End Sub

    Private Sub LoadListsTab()
        ' The titles list comes from a separate settings object, not from Configuration.
        Me.TxtTitles.Text = MelraLin.UI.Settings.Titles.Titles
    End Sub

    ''' <summary>
    ''' Every setting is written together, whichever control was actually changed.
    ''' </summary>
    Private Sub SaveSettings()
        MelraLin.UI.Settings.Configuration.ApplicationAutoUpdateStartup = Me.ChkAutoUpdate.Checked
        MelraLin.UI.Settings.Configuration.ApplicationShowSplashScreen = Me.ChkShowSplashscreen.Checked
        MelraLin.UI.Settings.Configuration.ApplicationStoreRecentlyOpenedAddressbooks = Me.ChkStoreRecentlyOpened.Checked
        MelraLin.UI.Settings.Configuration.ApplicationMessageApplicationExit = Me.ChkConfirmLeavingApplication.Checked
        MelraLin.UI.Settings.Configuration.ApplicationMessageUnsavedData = Me.ChkConfirmUnsavedChanges.Checked
        MelraLin.UI.Settings.Configuration.ApplicationMessageApplicationEmail = Me.ChkConfirmMail.Checked
        MelraLin.UI.Settings.Configuration.ApplicationMessageApplicationURL = Me.ChkConfirmURL.Checked
        MelraLin.UI.Settings.Configuration.ApplicationEntitylistAlternateColorEnable = Me.ChkEnableAlternateColor.Checked
        ' CInt converts the Decimal using banker's rounding, so a value of 2.5 is stored as 2 and
        ' 3.5 as 4.
        MelraLin.UI.Settings.Configuration.ApplicationEntitylistAlternateColorSpan = CInt(Me.NupAlternateColorSpan.Value)
        MelraLin.UI.Settings.Configuration.ApplicationEntitylistAlternateColor = Me.CntAlternateColor.ChosenColor
        MelraLin.UI.Settings.Configuration.ApplicationEntitylistSortColumnMark = Me.ChkEnableColorSortColumn.Checked
        MelraLin.UI.Settings.Configuration.ApplicationEntitylistSortColumnColor = Me.CntSortColumnColor.ChosenColor
        MelraLin.UI.Settings.Titles.Titles = Me.TxtTitles.Text
    End Sub

#End Region

#Region "Events"

    Private Sub FrmAddressbookSettings_DirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DirtyStateChanged
        ' Runs on every raise of DirtyStateChanged, including MarkClean in the constructor, and
        ' keeps the indicator in step with IsDirty.
        Me.StaSettingsIsDirty.Visible = Me.IsDirty
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        ' If nothing was changed since construction, the dialog closes without writing anything.
        If Me.IsDirty Then
            Me.SaveSettings()
        End If

        Me.Close()
    End Sub

    Private Sub ChkEnableAlternateColor_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkEnableAlternateColor.CheckedChanged
        ' The color picker and the span are usable only while alternating colors are enabled; the
        ' same CheckedChanged event also marks the form dirty through the handler attached in the
        ' constructor.
        Me.CntAlternateColor.Enabled = Me.ChkEnableAlternateColor.Checked
        Me.NupAlternateColorSpan.Enabled = Me.ChkEnableAlternateColor.Checked
    End Sub

    Private Sub ChkEnableColorSortColumn_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkEnableColorSortColumn.CheckedChanged
        Me.CntSortColumnColor.Enabled = Me.ChkEnableColorSortColumn.Checked
    End Sub

    Private Sub BtnTitlesReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnTitlesReset.Click
        ' The default titles resource is split on semicolons before assignment; changing the text
        ' fires TextChanged, which marks the form dirty so that OK will save the reset list.
        Me.TxtTitles.Text = My.Resources.CommonLanguage.DefaultTitles.Split(CChar(";"))
    End Sub

#End Region

End Class
End Namespace
