Imports System.IO
Imports MelraLin.DAL.Migration
Imports MelraLin.UI.Migration.Forms.Wizards

Namespace Migration

    ''' <summary>
    ''' Brings an address book of an older version up to date: the wizard asks for a backup path, the
    ''' book is copied there and the DAL's Migrator runs the version scripts on the book itself.
    ''' </summary>
    Public Class MigrationController

        Public Event MigrationSuccesfull(ByVal sender As Object, ByVal e As EventArgs)

        Public Property Path As String

        Public Sub Migrate()
            DAL.Settings.Connection.DatabaseLocation = Path
            Using wizard As New FrmWizardFirstStart
                ' The wizard reads the location for its backup path; a cancelled migration leaves no book open.
                If wizard.ShowDialog() <> DialogResult.OK Then DAL.Settings.Connection.DatabaseLocation = Nothing : Exit Sub
                File.Copy(Path, wizard.BackupPath, True)
            End Using

            Dim migrator As New Migrator
            AddHandler migrator.MigrationSuccess, Sub() RaiseEvent MigrationSuccesfull(Me, EventArgs.Empty)
            AddHandler migrator.MigrationFailed, Sub(s As Object, e As MigrationFailedEventArgs) MessageBox.Show(String.Format(My.Resources.CommonLanguage.MessageMigrationFailed, e.FailedAtVersion, e.Ex.Message), My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            migrator.Migrate()
        End Sub

    End Class

End Namespace
