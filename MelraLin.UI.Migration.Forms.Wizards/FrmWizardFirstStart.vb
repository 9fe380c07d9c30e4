' A three-page wizard shown at first start that proposes a backup file path next to the database,
' lets the user change it through a save dialog, shows a version summary and closes with
' DialogResult OK on Migrate. The Next and Previous handlers step through the WizPage tabs and
' keep the button text and Previous's enabled state in step. The chosen path is read back through
' BackupPath.
Imports System.Windows.Forms

Public Class FrmWizardFirstStart
    Sub New()
        InitializeComponent()
        AddHandler BtnCancel.Click, AddressOf ButtonCancelClicked
        AddHandler BtnBrowsePath.Click, AddressOf ButtonBrowseClicked

        Dim dataPath As String = DAL.Settings.Connection.DatabaseLocation
        ' Replace swaps every occurrence of the filename in the location, e.g. C:\db\app.agg with
        ' filename app.agg becomes C:\db\BACKUP_<ticks>_app.agg, so each run proposes a distinct
        ' name.
        dataPath = dataPath.Replace(DAL.Settings.Connection.DatabaseFilename, "BACKUP_" & Now.Ticks.ToString & "_" & DAL.Settings.Connection.DatabaseFilename)

        TxtBackupLocation.Text = dataPath
    End Sub

    Public ReadOnly Property BackupPath() As String
        Get
            Return TxtBackupLocation.Text
        End Get

    End Property

    Private Sub ProcessData()
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
#Region "Button Events"
    Private Sub ButtonNextClicked() Handles BtnNext.Click
        If WizPage.SelectedTab Is WizPage1 Then

            'go to next page
            WizPage.SelectedTab = WizPage2
            TxtBackupLocation.Focus()
            BtnPrev.Enabled = True
            
        ElseIf WizPage.SelectedTab Is WizPage2 Then

            ' In VB a String compared = Nothing is also True for "", so an empty box stops here.
            If TxtBackupLocation.Text = Nothing Then
                MessageBox.Show(My.Resources.CommonLanguage.WizardInvalidBackupLocation, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                TxtBackupLocation.SelectAll()
                Exit Sub
            End If
            ' Page three relabels Next as Migrate; going back restores it.
            BtnNext.Text = My.Resources.CommonLanguage.WizardButtonMigrate
            TxtSummary.Text = String.Format(My.Resources.CommonLanguage.WizardSummary, DAL.Settings.Connection.DatabaseVersion, DAL.Settings.Connection.ApplicationDatabaseVersion, TxtBackupLocation.Text)
            WizPage.SelectedTab = WizPage3
            BtnNext.Focus()
        ElseIf WizPage.SelectedTab Is WizPage3 Then

            ' Setting DialogResult on a modally shown form closes it.
            ProcessData()

        End If
    End Sub
    Private Sub ButtonPreviousClicked() Handles BtnPrev.Click
        If WizPage.SelectedTab Is WizPage2 Then
            WizPage.SelectedTab = WizPage1
            BtnPrev.Enabled = False
        ElseIf WizPage.SelectedTab Is WizPage3 Then
            BtnNext.Text = My.Resources.CommonLanguage.WizardButtonNext
            WizPage.SelectedTab = WizPage2
        End If
    End Sub
    Private Sub ButtonCancelClicked()
        Me.Close()
    End Sub

    Private Sub ButtonBrowseClicked()
        Dim result As String = BrowseFile()
        If Not String.IsNullOrEmpty(result) Then
            TxtBackupLocation.Text = result
        End If
    End Sub
#End Region

#Region "Methods"
    Private Function BrowseFile() As String
        Using browse As New SaveFileDialog
            browse.Title = My.Resources.CommonLanguage.BrowseBackupPath
            browse.FileName = TxtBackupLocation.Text
            browse.Filter = "AGG|*.AGG"
            browse.ShowDialog()

            ' A blank name trims to "", which equals Nothing, so Nothing is returned and the
            ' caller keeps the current text.
            If browse.FileName.Trim <> Nothing Then
                Return browse.FileName.Trim
            Else
                Return Nothing
            End If
        End Using

    End Function

#End Region

End Class
