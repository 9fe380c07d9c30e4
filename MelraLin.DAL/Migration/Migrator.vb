' Upgrades the SQLite database schema by running one embedded SQL script per version, from the
' version after Connection.DatabaseVersion up to Connection.ApplicationDatabaseVersion. Migrate
' opens one connection, turns foreign key enforcement off, and runs each script from
' GetUpdateCommandText in its own transaction. The first failing script is rolled back,
' MigrationFailed is raised and the loop stops. MigrationSuccess is raised only when every script
' has committed.
Imports System.Data.SQLite
Imports System.Reflection
Imports System.IO
Imports System.Data.Common
Imports MelraLin.DAL.Settings

Namespace Migration

    Public Class Migrator

        ''' <summary>
        ''' Triggerd when Migration Success
        ''' </summary>
        Public Event MigrationSuccess(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>
        ''' Triggerd onError
        ''' </summary>
        Public Event MigrationFailed(ByVal sender As Object, ByVal e As MigrationFailedEventArgs)

        ''' <summary>
        ''' Passes the whole requested range together with failedVar, the version whose script
        ''' threw, so a handler can tell which step stopped the run.
        ''' </summary>
        Private Sub OnMigrationFailedEventArgs(ByVal ex As Exception, ByVal sourceVer As Integer, ByVal targetVer As Integer, ByVal failedVar As Integer)
            RaiseEvent MigrationFailed(Me, New MigrationFailedEventArgs(ex, sourceVer, targetVer, failedVar))
        End Sub

        ''' <summary>
        ''' Fires when Migration Success
        ''' </summary>
        Private Sub OnMigrationSuccess()
            RaiseEvent MigrationSuccess(Me, New EventArgs)
        End Sub


        Public Sub Migrate()
            Dim sourceVersion As Integer = Connection.DatabaseVersion
            Dim destinationVersion As Integer = Connection.ApplicationDatabaseVersion
            Dim failedVar As Integer = sourceVersion
            Dim success As Boolean = True

            Using conn As DbConnection = SQLiteFactory.Instance.CreateConnection
                conn.ConnectionString = Connection.ConnectionString
                conn.Open()
                Dim command As SQLiteCommand = New SQLiteCommand("PRAGMA foreign_keys = OFF;", conn)
                command.ExecuteNonQuery()

                ' For example, source 3 and target 5 run scripts 04 and 05. When the database is
                ' already at or above the target, the loop is skipped and success is still raised.
                For i As Integer = sourceVersion + 1 To destinationVersion
                    failedVar = i
                    Dim tx As DbTransaction = conn.BeginTransaction
                    Dim sql As String = GetUpdateCommandText(i)

                    Try
                        Dim cmd As SQLiteCommand = New SQLiteCommand(sql, conn)
                        cmd.ExecuteNonQuery()
                        tx.Commit()
                    Catch ex As Exception
                        tx.Rollback()
                        success = False
                        OnMigrationFailedEventArgs(ex, sourceVersion, destinationVersion, failedVar)
                        Exit For
                    End Try
                Next

                command = New SQLiteCommand("PRAGMA foreign_keys = ON;", conn)
                command.ExecuteNonQuery()
            End Using
            If success Then OnMigrationSuccess()

        End Sub

        ''' <summary>
        ''' Get SQL update text from the embedded resource of a version
        ''' </summary>
        ''' <returns>SQL as string</returns>
        Private Function GetUpdateCommandText(ByVal ver As Integer) As String
            Static asm As Assembly = Assembly.GetExecutingAssembly()
            Static appName As String = asm.GetName.Name.ToString
            Dim buffer As String = String.Empty

            ' The resource name is the assembly name, a dot, the version padded to two digits, and
            ' _DDL.txt, so version 4 looks for <assembly>.04_DDL.txt. A missing resource leaves
            ' buffer as the empty string.
            Dim m As Stream = asm.GetManifestResourceStream(appName & "." & ver.ToString("D2") & "_DDL.txt")

            If m IsNot Nothing Then
                Dim sr As StreamReader = New StreamReader(m)
                buffer = sr.ReadToEnd
                sr.Close()
            End If

            Return buffer
        End Function

    End Class
End Namespace
