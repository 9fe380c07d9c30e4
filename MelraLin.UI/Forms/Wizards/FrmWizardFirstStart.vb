Namespace Forms.Wizards
Public Class FrmWizardFirstStart

#Region " Constructors "

    ''' <summary>
    ''' The welcome wizard is switched off as soon as the form is built, so it stays off even if the
    ''' user cancels.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

        AddHandler BtnCancel.Click, Sub() Close()
        AddHandler BtnBrowsePath.Click, Sub()
                                            Dim newLocation As String = Addressbook.BrowseNewAddressbook()
                                            ' An empty result keeps the previous location.
                                            If Not String.IsNullOrEmpty(newLocation) Then
                                                TxtPanLocation.Text = newLocation
                                            End If
                                        End Sub
        AddHandler LnkVisitWebsite.LinkClicked, Sub() MelraLin.UI.Common.Extern.Launcher.Open("http://www.contactsoftware.example")

        'Disable the welcome wizard in the persistent configuration
        UI.Settings.Configuration.ApplicationShowWelcomeWizard = False

        'Disable the prev button
        BtnPrev.Enabled = False

        'Initialize controls with predefined values
        TxtDatabaseName.Text = My.Resources.CommonLanguage.NewAddressbookName
        ' The ".agg" extension fills the placeholder in the resource filename.
        TxtPanLocation.Text = IO.Path.Combine(My.Application.DefaultAddressbookDir, String.Format(My.Resources.CommonLanguage.NewAddressbookFilename, ".agg"))

    End Sub

#End Region

#Region " Private Members "

    Private _Addressbook As Addressbook
#End Region

    Public Property Addressbook As Addressbook
        Get
            Return _Addressbook
        End Get
        Set(value As Addressbook)
            _Addressbook = value
        End Set
    End Property


#Region " Private methods "

    ''' <summary>
    ''' Only reached from the last page. The auto-update choice is saved even if creating the book
    ''' fails. The other details and the shortcut are saved only when the book opened.
    ''' </summary>
    Private Sub ProcessData()

        'Enable or disable automatic update
        UI.Settings.Configuration.ApplicationAutoUpdateStartup = ChkUpdateOnStart.Checked

        'Create new addressbook
        Addressbook.NewAddressBook(TxtPanLocation.Text)

        'If creating addressbook succeeded
        If Addressbook.IsOpen Then

            'Save the addressbook details
            BLL.Settings.Configuration.AddressbookName = TxtDatabaseName.Text
            BLL.Settings.Configuration.AddressbookPhone = TxtAddressbookPhone.Text
            BLL.Settings.Configuration.AddressbookAdministrator = TxtAddressbookAdministrator.Text
            BLL.Settings.Configuration.AddressbookEmail = TxtAddressbookEmail.Text

            'Create shortcut
            If ChkAddShortcut.Checked Then
                Dim ApplicationShortcut As New Common.Extern.Shortcut(False)
                ' The shortcut uses the stored database location, not the location text box.
                ApplicationShortcut.createDesktopShortcut(BLL.Database.Settings.DatabaseLocation, BLL.Settings.Configuration.AddressbookName, Application.ExecutablePath)
            End If

            'Save result
            Me.DialogResult = DialogResult.OK

        Else

            Me.DialogResult = DialogResult.Cancel

        End If

        ' DialogResult is set before closing so the caller sees the outcome.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Pages run in the order 1, 2, 5, 3, 4, not in name order. Any change here must be matched in
    ''' ButtonPreviousClicked.
    ''' </summary>
    Private Sub ButtonNextClicked() Handles BtnNext.Click

        'Based on the current page take an action
        If WizPage.SelectedTab Is WizPage1 Then

            'Go to the destination page
            WizPage.SelectedTab = WizPage2
            BtnPrev.Enabled = True

        ElseIf WizPage.SelectedTab Is WizPage2 Then

            'Check values and do the required proccessing
            If TxtPanLocation.Text = Nothing Then
                ' An empty location also lands here, because VB compares Nothing and an empty
                ' string as equal.
                MessageBox.Show(My.Resources.CommonLanguage.WelcomeWizardInvalidLocation, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' An existing file is never overwritten. The user stays on this page.
            If IO.File.Exists(TxtPanLocation.Text) Then
                MessageBox.Show(My.Resources.CommonLanguage.NewAddressbookAlreadyExists, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If String.IsNullOrWhiteSpace(TxtDatabaseName.Text) Then
                MessageBox.Show(My.Resources.CommonLanguage.WelcomeWizardEmptyName, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'Go to the destination page
            WizPage.SelectedTab = WizPage5
            TxtAddressbookAdministrator.Focus()

        ElseIf WizPage.SelectedTab Is WizPage5 Then

            WizPage.SelectedTab = WizPage3

        ElseIf WizPage.SelectedTab Is WizPage3 Then

            'Go to the destination page
            WizPage.SelectedTab = WizPage4
            ' On the last page Next acts as Finish. Going back restores its text.
            BtnNext.Text = My.Resources.CommonLanguage.WelcomeWizardFinishButton

        ElseIf WizPage.SelectedTab Is WizPage4 Then

            'Last page save the data and we are done
            ProcessData()

        End If

    End Sub

    Private Sub ButtonPreviousClicked() Handles BtnPrev.Click

        'Based on the current page take an action
        If WizPage.SelectedTab Is WizPage2 Then

            'Go to the destination page
            WizPage.SelectedTab = WizPage1
            BtnPrev.Enabled = False

        ElseIf WizPage.SelectedTab Is WizPage3 Then

            'Go to the destination page
            WizPage.SelectedTab = WizPage5

        ElseIf WizPage.SelectedTab Is WizPage5 Then

            'Go to the destination page
            WizPage.SelectedTab = WizPage2

        ElseIf WizPage.SelectedTab Is WizPage4 Then

            'Go to the destination page
            WizPage.SelectedTab = WizPage3
            BtnNext.Text = My.Resources.CommonLanguage.WelcomeWizardNextButton

        End If

    End Sub

#End Region

End Class
End Namespace
