Imports System
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Diagnostics
Imports System.Environment
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports MelraLin.UI.Common
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.ErrorHandling

Namespace My
    
    Partial Class MyApplication
        
        Public AvailableCommandLineParams As New Dictionary(Of String, String)
        Public DataDir As String
        Public DefaultAddressbookDir As String
        Public AddressbookLocation As String
        Public SingleDirectory As Boolean = False
        Public DebugMode As Boolean = False
        Public IsClosing As Boolean = False
        Public ForceEnglishLang As Boolean = False
        Public DeleteSettingsFileOnStart As Boolean = False
        Public Enum DataDirType As Integer
            MyDocuments = 1
            LocalApplicationData = 2
            SingleDir = 3
        End Enum
        Public DataDirLocation As DataDirType = DataDirType.MyDocuments
        
        Private Sub MyApplication_Startup _
                (ByVal sender As Object, _
                 ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) _
            Handles Me.Startup

            'Zorgen dat de bestanden in het "Eigen bestanden" terecht komen bij alle OS-en
            DataDir = Path.Combine(Environment.GetFolderPath(SpecialFolder.Personal), "Adressen Programma Pro 7")
            'Als de datadir in "Eigen bestanden" bestaat, gebruik hem, anders gebruik "Local Application Data"
            If Not Directory.Exists(DataDir) Then
                ' The My Documents folder is used only if it already exists. A later "-singledir"
                ' switch overrides both choices, because parsing runs after this fallback.
                DataDir = Path.Combine(GetFolderPath(SpecialFolder.LocalApplicationData), "Adressen Programma Pro 7")
                DataDirLocation = DataDirType.LocalApplicationData
            End If

            'Add commandline params to the dictionary
            AvailableCommandLineParams.Add("-L", My.Resources.CommonLanguage.Category)
            AvailableCommandLineParams.Add("-debug", My.Resources.CommonLanguage.Category)

            'Determine if commandline args are given
            If Me.CommandLineArgs.Count <> 0 Then CommandLineParser(Me.CommandLineArgs)

            'Set the right ui culture
            If ForceEnglishLang Then
                ' The culture must be set after parsing, since "-english" sets ForceEnglishLang.
                My.Application.ChangeUICulture("EN")
            Else
                My.Application.ChangeUICulture("NL")
            End If

            'listen if the ctrl key is down -> we start in debugmode
            KeyDownParser()

            'Zet de locatie van het options bestand (Load options on starup)
            MelraLin.UI.Settings.Connection.DatabaseLocation = Path.Combine(DataDir, "Options.db")

            'Verwijder de options file als de commandline -deletesettingsfileonstart is gebruikt
            If My.Application.DeleteSettingsFileOnStart Then
                ' Deletion runs before the read-only, access and schema checks, so those checks
                ' see the file as absent. A failure is only reported and startup continues.
                Try
                    File.Delete(MelraLin.UI.Settings.Connection.DatabaseLocation)
                Catch ex As Exception
                    'Toon de melding dat het niet gelukt is om de settings file te verwijderen. Maar ga verder met het uitvoeren van het programma
                    MessageBox.Show(My.Resources.CommonLanguage.MessageDebugDeleteOptionsOnStartFailed & vbCrLf & vbCrLf & ex.Message)
                End Try
            End If

            'Set CountryInfo database location
            CountryInfo.Connection.DatabaseLocation =
                Path.Combine(Windows.Forms.Application.StartupPath, "CountryInfo.db")

            'Set country helper language
            If Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName.ToLower() = "nl" Then
                ' Reads the UI culture set just above, so it must stay after ChangeUICulture.
                CountryInfo.Helpers.CountryHelper.Language = "nl"
            Else
                CountryInfo.Helpers.CountryHelper.Language = "en"
            End If

            'Maak de data directory aan
            If Not Directory.Exists(DataDir) Then Directory.CreateDirectory(DataDir)
            Dim lblTemplateDir As String = Path.Combine(DataDir, "Label Templates")
            Try
                ' A failure to create the label template folder is ignored and does not stop
                ' startup.
                If Not Directory.Exists(lblTemplateDir) Then Directory.CreateDirectory(lblTemplateDir)
            Catch ex As Exception
            End Try

            'Maak de addressbookdir aan waar niet opgeslagen kan worden
            DefaultAddressbookDir = Path.Combine(DataDir, "User Addressbooks")
            Try
                If Not Directory.Exists(DefaultAddressbookDir) Then _
                    Directory.CreateDirectory(DefaultAddressbookDir)
            Catch ex As Exception
                ' If the address book folder cannot be created, the user's documents folder is
                ' used instead.
                DefaultAddressbookDir = GetFolderPath(SpecialFolder.Personal)
            End Try

            'Controleerd de establishing connection op alleen-lezen status
            If IsOptionsFileReadOnly(MelraLin.UI.Settings.Connection.DatabaseLocation) Then ShowReadOnlyForm()

            'Controleer toegangsrechten op de optie-file
            Dim filePermission = FileAccessHelper.ValidFilePermission(MelraLin.UI.Settings.Connection.DatabaseLocation)
            If Not filePermission = FileAccessHelper.FilePermissionsResult.Ok Then ShowAccessDeniedForm(filePermission)

            'Database scheme en test connectie -> niet toegankelijk dan foutmelding met modal form
            Try
                ' Runs after the read-only and access dialogs, so the user has had a chance to fix
                ' the file. Any exception here ends the process at once.
                MelraLin.UI.Settings.Connection.CheckDatabaseScheme(DataDirLocation)
            Catch ex As Exception
                ErrorLogging.NonCriticalErrorMessageBox(ex, My.Resources.CommonLanguage.MessageOptionsFileException)
                End
            End Try

            'Set or ignore the data directory
            DataDirectoryHelper.SetOrIgnore(DataDir)

        End Sub

        Private Sub ShowReadOnlyForm()
            Dim form As New MelraLin.UI.Forms.Dialogs.FrmOptionsReadOnly()
            ' Only Retry re-checks the file; any other result lets startup continue even if the
            ' file is still read-only. Each retry recurses one level deeper.
            If form.ShowDialog = Windows.Forms.DialogResult.Retry Then
                form.Dispose()
                'Opnieuw controleren, Als nog steeds readonly dan opnieuw form tonen...
                If IsOptionsFileReadOnly(MelraLin.UI.Settings.Connection.DatabaseLocation) Then ShowReadOnlyForm()
            End If
        End Sub

        Private Sub ShowAccessDeniedForm(result As FileAccessHelper.FilePermissionsResult)
            Dim form As New MelraLin.UI.Forms.Dialogs.FrmOptionsAccessDenied(result)
            ' Only Retry re-checks the permissions; any other result lets startup continue with
            ' the current access result. Each retry recurses one level deeper.
            If form.ShowDialog = Windows.Forms.DialogResult.Retry Then
                form.Dispose()
                'Opnieuw controleren, Als nog steeds acces denied dan opnieuw form tonen...
                Dim filePermission = FileAccessHelper.ValidFilePermission(MelraLin.UI.Settings.Connection.DatabaseLocation)
                If Not filePermission = FileAccessHelper.FilePermissionsResult.Ok Then ShowAccessDeniedForm(filePermission)
            End If
        End Sub

        Private Function IsOptionsFileReadOnly(path As String) As Boolean
            ' A missing options file counts as not read-only.
            If File.Exists(path) AndAlso New FileInfo(path).IsReadOnly Then
                Return True
            Else
                Return False
            End If
        End Function

        Private Sub CommandLineParser(ByVal params As ReadOnlyCollection(Of String))
            For i As Integer = 0 To params.Count - 1
                ' Matching is case-sensitive and exact, so "-Debug" or unknown arguments are
                ' silently ignored.
                Select Case params(i)
                    Case "-L"
                        'Set location of the addressbook
                        If i + 1 <= params.Count - 1 Then
                            AddressbookLocation = params(i + 1)
                            ' Skips the path argument so it is not matched as a switch. A trailing
                            ' "-L" with no value is ignored.
                            i += 1
                        End If
                    Case "-debug"
                        DebugMode = True
                    Case "-singledir"
                        ' This is the folder that holds the executable, so all data is kept next
                        ' to the program.
                        DataDir = Windows.Forms.Application.StartupPath
                        'Pass this information forward (used in DatabaseConnection)
                        DataDirLocation = DataDirType.SingleDir
                    Case "-english"
                        ForceEnglishLang = True
                    Case "-deletesettingsfileonstart"
                        DeleteSettingsFileOnStart = True
                End Select
            Next
        End Sub

        Private Sub KeyDownParser()
            ' Holding Ctrl during startup offers debug mode. The default button is No, so pressing
            ' Enter keeps normal mode.
            If My.Computer.Keyboard.CtrlKeyDown Then
                If MessageBox.Show(My.Resources.CommonLanguage.StartCntrDownDebug, _
                                   My.Resources.CommonLanguage.MessageBoxQuestion, _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    DebugMode = True
                End If
            End If
        End Sub

        Private Sub MyApplication_UnhandledException _
                (ByVal sender As Object, _
                 ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) _
            Handles Me.UnhandledException
            ' End terminates the process after the dialog, so the application never tries to
            ' continue after an unhandled exception.
            ErrorLogging.ShowDialog(sender, e)
            End
        End Sub

    End Class

End Namespace
