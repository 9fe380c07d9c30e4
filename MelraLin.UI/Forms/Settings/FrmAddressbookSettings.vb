' A settings form that shows read-only facts about the address book database file and lets the
' user edit the address book's name, contact details, description and logo. The constructor fills
' both tabs from Configuration and routes the editable controls' TextChanged events to MarkDirty.
' Every edit or logo change raises DirtyStateChanged, which toggles a status indicator, and the OK
' button writes the values back to Configuration only when the form is dirty. Other buttons run a
' database defragmentation and an integrity check, and show a property viewer of the database
' file.
Imports MelraLin.BLL.Database
Imports MelraLin.BLL.Settings
Imports MelraLin.BLL.Settings.ApplicationBasis
Imports MelraLin.UI.Common.Extern
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Components.PropertyViewer
Imports MelraLin.UI.Forms.Dialogs
Imports MelraLin.Domain.Validate

Namespace Forms.Settings
Public Class FrmAddressbookSettings
    Implements IDirty

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' These handlers are attached before the tabs are loaded, so filling the text boxes below
        ' already fires MarkDirty.
        AddHandler TxtAddressbookName.TextChanged, AddressOf MarkDirty
        AddHandler TxtAddressbookDescription.TextChanged, AddressOf MarkDirty
        AddHandler TxtAddressbookPhone.TextChanged, AddressOf MarkDirty
        AddHandler TxtAddressbookEmail.TextChanged, AddressOf MarkDirty
        AddHandler TxtAddressbookAdministrator.TextChanged, AddressOf MarkDirty
        AddHandler PicLogo.TextChanged, AddressOf MarkDirty

        ' Add any initialization after the InitializeComponent() call.
        LoadInformationTab()
        LoadGeneralTab()

        ' Resets the dirty state that loading just set, so a freshly opened form shows no pending
        ' changes.
        MarkClean()
    End Sub

    Public Event DirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Implements IDirty.DirtyStateChanged
    Dim _dirtyState As Boolean
    ''' <summary>
    ''' The setter raises DirtyStateChanged only when the value really changes, while MarkDirty and
    ''' MarkClean raise it on every call.
    ''' </summary>
    Friend Property DirtyState() As Boolean Implements IDirty.DirtyState
        Get
            Return _dirtyState
        End Get
        Set(ByVal value As Boolean)
            If value <> _dirtyState Then
                _dirtyState = value
                OnDirtyStateChanged()
            End If
        End Set
    End Property

    Public Function IsDirty() As Boolean Implements IDirty.IsDirty
        Return _dirtyState
    End Function

    Public Sub MarkClean() Implements IDirty.MarkClean
        _dirtyState = False
        OnDirtyStateChanged()
    End Sub

    ''' <summary>
    ''' Matches the event handler signature so TextChanged events can reach the parameterless
    ''' MarkDirty.
    ''' </summary>
    Public Sub MarkDirty(ByVal sender As Object, ByVal e As System.EventArgs)
        MarkDirty()
    End Sub

    Public Sub MarkDirty() Implements IDirty.MarkDirty
        _dirtyState = True
        OnDirtyStateChanged()
    End Sub

    Public Sub OnDirtyStateChanged() Implements IDirty.OnDirtyStateChanged
        RaiseEvent DirtyStateChanged(Me, New EventArgs())
    End Sub

    Private Sub LoadInformationTab()
        Dim databaseSettingsFileInfo As New System.IO.FileInfo(MelraLin.BLL.Database.Settings.DatabaseLocation)

        TxtAddressbookNameReadOnly.Text = Configuration.AddressbookName
        TxtAddressbookFilename.Text = databaseSettingsFileInfo.Name
        TxtAddressbookVersion.Text = Configuration.ApplicationDatabaseVersion
        TxtAddressbookPath.Text = databaseSettingsFileInfo.FullName
        ' Shows the raw byte count, for example a length of 2048 is displayed as "2048 bytes".
        TxtAddressbookFilesize.Text = databaseSettingsFileInfo.Length & " bytes"
        ' Picks the localized yes or no text from the file's read-only attribute.
        TxtAddressbookIsReadOnly.Text = IIf(databaseSettingsFileInfo.IsReadOnly, My.Resources.CommonLanguage.BoolYes, My.Resources.CommonLanguage.BoolNo)

        ' The debug button is only offered when the application runs in debug mode.
        BtnInformationDebug.Visible = My.Application.DebugMode
    End Sub

    Private Sub LoadGeneralTab()
        TxtAddressbookName.Text = Configuration.AddressbookName
        TxtAddressbookEmail.Text = Configuration.AddressbookEmail
        TxtAddressbookPhone.Text = Configuration.AddressbookPhone
        TxtAddressbookAdministrator.Text = Configuration.AddressbookAdministrator
        TxtAddressbookDescription.Text = Configuration.AddressbookDescription
        ' DisplayPicture ignores Nothing, so with no stored logo the picture box and size text
        ' keep their designer values.
        DisplayPicture(Configuration.AddressbookLogo)
    End Sub

    Private Sub SaveSettings()
        Configuration.AddressbookName = TxtAddressbookName.Text
        Configuration.AddressbookEmail = TxtAddressbookEmail.Text
        Configuration.AddressbookPhone = TxtAddressbookPhone.Text
        Configuration.AddressbookAdministrator = TxtAddressbookAdministrator.Text
        Configuration.AddressbookDescription = TxtAddressbookDescription.Text
        ' Stores whatever the picture box holds, which is Nothing after ClearLogo.
        Configuration.AddressbookLogo = PicLogo.Image
    End Sub

    ''' <summary>
    ''' Pixel limits checked by BrowseLogo.
    ''' </summary>
    Dim LOGO_MAX_WIDTH As Integer = 400
    Dim LOGO_MAX_HEIGHT As Integer = 200
    Private Sub BrowseLogo()
        Dim bmp As Bitmap = PictureHelper.GetValidImageFromDisk()
        If bmp Is Nothing Then Exit Sub

        ' The checks are strictly greater than, so a 400 x 200 image is accepted while a 500 x 150
        ' image is rejected because its width exceeds 400.
        If bmp.Width > LOGO_MAX_WIDTH Or bmp.Height > LOGO_MAX_HEIGHT Then
            ' The rejected bitmap is disposed before asking; Retry reopens the file choice
            ' recursively, and Cancel leaves the current logo untouched.
            bmp.Dispose()
            If MessageBox.Show(String.Format(My.Resources.CommonLanguage.DatabaseSettingsLogoToBig, LOGO_MAX_WIDTH, LOGO_MAX_HEIGHT), My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.RetryCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.Retry Then
                BrowseLogo()
            End If
        Else
            ' Only an accepted image marks the form dirty; cancelling the file choice returns
            ' earlier without any change.
            DisplayPicture(bmp)
            MarkDirty()
        End If
    End Sub

    Private Sub ClearLogo()
        PicLogo.Image = Nothing
        TxtLogoInformation.Text = Nothing
        MarkDirty()
    End Sub

    Private Sub DisplayPicture(ByVal bmp As Bitmap)
        If bmp Is Nothing Then Exit Sub

        PicLogo.Image = bmp
        ' Fills the size text, for example "400 X 200".
        TxtLogoInformation.Text = String.Format("{0} X {1}", bmp.Width, bmp.Height)
    End Sub
    

#Region "Public members"

    ''' <summary>
    ''' Shows the form non-modally, then selects the tab with the given zero-based index.
    ''' </summary>
    Public Overloads Sub Show(ByVal tabIndex As Integer)
        MyBase.Show()
        TabSettings.SelectedIndex = tabIndex
    End Sub

#End Region

#Region "EventHandlers"

    Private Sub BtnInformationDebug_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnInformationDebug.Click
        Dim viewer As New PropertyViewer
        ' A new FileInfo is built on each click, so the viewer shows the file's current state
        ' rather than the values loaded on the information tab.
        viewer.SelectedObject = New IO.FileInfo(MelraLin.BLL.Database.Settings.DatabaseLocation)
        viewer.ShowDialog()
        viewer.Dispose()
    End Sub

    Private Sub BtnBrowseLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBrowseLogo.Click
        BrowseLogo()
    End Sub

    Private Sub FrmAddressbookSettings_DirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DirtyStateChanged
        ' The indicator stays visible for as long as there are unsaved changes.
        StaSettingsIsDirty.Visible = IsDirty()
    End Sub

    Private Sub BtnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        ' This is the only place that saves, so closing the form any other way drops the edits.
        If IsDirty() Then SaveSettings()
        Me.Close()
    End Sub

    Private Sub BtnClearLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnClearLogo.Click
        ClearLogo()
    End Sub

#Region "Addressbook"

    Private Sub BtnDefragmentate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDefragmentate.Click
        MelraLin.BLL.Database.Utilities.DefragmentateDatabase()

        MessageBox.Show(My.Resources.CommonLanguage.DatabaseSettingsDefragComplete, My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub BtnIntegrity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIntegrity.Click
        ' Runs the integrity check first and passes its result to the dialog, which is disposed
        ' once it closes.
        Dim result As New FrmIntegrityCheck(MelraLin.BLL.Database.Utilities.IntegrityCheck())
        result.ShowDialog()
        result.Dispose()
    End Sub

#End Region

    Private Sub TxtAddressbookPath_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAddressbookPath.DoubleClick
        ' Double-clicking the path field hands the full database path to the helper, together with
        ' a message caption and an information icon.
        Clipboard.MessageboxClipboardCopy(TxtAddressbookPath.Text, My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxIcon.Information)
    End Sub

#End Region


End Class
End Namespace
