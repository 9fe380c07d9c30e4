Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Data.SQLite

Namespace Database

    Public Class Connection
        Public Const CURRENT_DATABASE_VERSION As Integer = 3

        ''' <summary>
        ''' One connection shared by the whole process. Every query, password and maintenance call
        ''' in this library uses it.
        ''' </summary>
        Public Shared conn As SQLiteConnection

        ''' <summary>
        ''' True only while OpenDatabaseForMaintenance or CreateDatabase is running. It lets files
        ''' with another version open.
        ''' </summary>
        Private Shared SkipVersionCheck As Boolean = False

#Region "Managing the connection"
        ''' <summary>
        ''' Opens database
        ''' </summary>
        ''' <param name="path">Path to the database file</param>
        ''' <returns>If the operation was succesfull</returns>
        ''' <remarks></remarks>
        Public Shared Function OpenDatabase(ByVal path As String) As Boolean
            Return OpenDatabase(path, Nothing)
        End Function
        ''' <summary>
        ''' Opens database
        ''' </summary>
        ''' <param name="path">path to the database file</param>
        ''' <param name="password">Database password</param>
        ''' <returns>If the operation was succesfull</returns>
        ''' <remarks></remarks>
        Public Shared Function OpenDatabase(ByVal path As String, ByVal password As String) As Boolean
            'Check if the database exists
            Dim file As New IO.FileInfo(path)
            ' Checked before opening, because SQLite would otherwise create a new empty file at a
            ' missing path.
            If file.Exists = False Then
                Throw New Exception("Database does not exist")
            ElseIf file.IsReadOnly Then
                Throw New System.Data.ReadOnlyException
            End If

            'Open database
            Try
                ' In VB, a string = Nothing is also true for "", so an empty password opens the
                ' file without the Password key.
                If conn IsNot Nothing Then conn.Dispose()
                If password = Nothing Then
                    'Open connection without password
                    conn = Nothing
                    ' GetDatabasePath reads the path back from the Data Source key.
                    conn = New SQLiteConnection(BuildConnectionString(path, Nothing))
                    conn.Open()
                Else
                    'Open connection with password
                    conn = New SQLiteConnection(BuildConnectionString(path, password))
                    conn.Open()
                End If
            Catch ex As System.Exception
                'Rethrow
                Throw ex
            End Try

            ' The version is checked only after the connection is open. If it does not match, the
            ' exception is thrown and conn stays open.
            If SkipVersionCheck = False Then
                ' Check the database to see if it is compatible with the current build
                If MelraLin.Lib.Database.Properties.DatabaseVersion <> CURRENT_DATABASE_VERSION Then Throw New NotSupportedException("Database format is not supported" & vbCrLf & vbCrLf & _
                    "Supported version: " & CURRENT_DATABASE_VERSION & vbCrLf & _
                    "File version: " & MelraLin.Lib.Database.Properties.DatabaseVersion)
            End If

            Return True
        End Function
        ''' <summary>
        ''' Opens database
        ''' </summary>
        ''' <param name="path">Path to the database file</param>
        ''' <returns>If the operation was succesfull</returns>
        ''' <remarks></remarks>
        Public Shared Function OpenDatabaseForMaintenance(ByVal path As String) As Boolean
            Return OpenDatabaseForMaintenance(path, Nothing)
        End Function
        ''' <summary>
        ''' Opens database, Only use this is you want to do maintenance like upgrading the database
        ''' </summary>
        ''' <param name="path">path to the database file</param>
        ''' <param name="password">Database password</param>
        ''' <returns>If the operation was succesfull</returns>
        ''' <remarks></remarks>
        Public Shared Function OpenDatabaseForMaintenance(ByVal path As String, ByVal password As String) As Boolean
            ' The flag is cleared again once OpenDatabase returns.
            SkipVersionCheck = True
            Dim status As Boolean
            Try
                status = OpenDatabase(path, password)
            Finally
                SkipVersionCheck = False
            End Try

            Return status
        End Function
        ''' <summary>
        ''' Closes database
        ''' </summary>
        ''' <param name="Dispose">If you also want to dispose the connection</param>
        ''' <remarks></remarks>
        Public Shared Sub CloseDatabase(ByVal Dispose As Boolean)
            ' The connection object is kept after closing, so GetDatabasePath can still read its
            ' connection string.
            If conn Is Nothing Then Exit Sub 'No need to close/dispose

            conn.Close()
            If Dispose Then
                conn.Dispose()
            End If
        End Sub
        ''' <summary>
        ''' Creates new database
        ''' </summary>
        ''' <param name="path">Database path</param>
        ''' <remarks></remarks>
        Public Shared Sub CreateDatabase(ByVal path As String)
            SkipVersionCheck = True
            Try
            If conn Is Nothing = False Then CloseDatabase(False)

            ' Any existing file at this path is deleted first.
            If New FileInfo(path).Exists Then File.Delete(path)

            ' A new SQLite file has user_version 0, which would not match
            ' CURRENT_DATABASE_VERSION. That is why the version check is skipped while it is
            ' built.
            SQLiteConnection.CreateFile(path)
            Try
                OpenDatabase(path)
            Catch ex As System.NotSupportedException
                '#Version check needed to be omitted
            End Try

            Dim assm As [Assembly] = [Assembly].GetExecutingAssembly
            Dim assmName As String = assm.GetName.Name.ToString
            Dim sqlText As String = String.Empty
            ' The schema script is an embedded resource named after the assembly. If it is not
            ' found, sqlText stays empty.
            Dim sqlStream As Stream = assm.GetManifestResourceStream(assmName & "._NewDatabaseStatements.txt")
            If Not sqlStream Is Nothing Then
                Dim sqlReader As New StreamReader(sqlStream)
                sqlText = sqlReader.ReadToEnd
                sqlReader.Close()
            End If

            ' The script sets the version through this placeholder. With version 3, "%DB_VERSION%"
            ' becomes "3".
            sqlText = sqlText.Replace("%DB_VERSION%", CStr(CURRENT_DATABASE_VERSION))

            Dim sqlCommand As New SQLiteCommand(sqlText, conn)
            ' The whole script runs as one command.
            sqlCommand.ExecuteNonQuery()
            Finally
                SkipVersionCheck = False
            End Try
        End Sub

        Private Shared Function BuildConnectionString(ByVal path As String, ByVal password As String) As String
            Dim builder As New SQLiteConnectionStringBuilder()
            builder.DataSource = path
            builder("UTF8Encoding") = True
            If password <> Nothing Then builder.Password = password
            builder.Version = 3
            Return builder.ConnectionString
        End Function

#End Region

    End Class

    Public Class Encryption

#Region "Password functions"
        ''' <summary>
        '''  Changes the password of a database
        ''' </summary>
        ''' <param name="current_password">Current password</param>
        ''' <param name="new_pasword">New password</param>
        ''' <returns>If the operation was succesfull</returns>
        ''' <remarks></remarks>
        Public Shared Function ChangePassword(ByVal current_password As String, ByVal new_pasword As String) As Boolean
            'Close database
            MelraLin.Lib.Database.Connection.CloseDatabase(False)

            'Re-open database with current password
            MelraLin.Lib.Database.Connection.OpenDatabase(MelraLin.Lib.Database.Properties.GetDatabasePath, current_password)

            'Change password
            MelraLin.Lib.Database.Connection.conn.ChangePassword(new_pasword)

            'Success!
            Return True
        End Function
        ''' <summary>
        ''' Set a password to a unencrypted database
        ''' </summary>
        ''' <param name="password">Password for the database</param>
        ''' <returns>If the operation was succesfull</returns>
        ''' <remarks>Databases are NOT encrypted by default</remarks>
        Public Shared Function EncryptDatabase(ByVal password As String, ByVal newFilename As String) As Boolean
            If password Is Nothing Then
                Throw New System.NullReferenceException
            End If

            'New file
            Dim dbFile As New FileInfo(MelraLin.Lib.Database.Properties.GetDatabasePath)
            ' The new file goes in the same directory as the current database. Passing the current
            ' file name keeps the path, and the existence check allows that.
            Dim newFullPath As String = If(newFilename Is Nothing, MelraLin.Lib.Database.Properties.GetDatabasePath, dbFile.Directory.FullName & "\" & newFilename)

            If File.Exists(newFullPath) And newFullPath <> MelraLin.Lib.Database.Properties.GetDatabasePath Then
                Throw New Exception("File already exists")
            End If

            'Change password
            MelraLin.Lib.Database.Connection.conn.ChangePassword(password)

            'Move the database
            Try
                'Close database
                MelraLin.Lib.Database.Connection.CloseDatabase(False)

                'Rename database
                If Not newFilename Is Nothing Then
                    dbFile.MoveTo(newFullPath)
                End If

                'Re-open database
                MelraLin.Lib.Database.Connection.OpenDatabase(newFullPath, password)

                'Success!
                Return True
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Remove the password from an encrypted file
        ''' </summary>
        ''' <returns>If the operation was succesfull</returns>
        ''' <remarks>Databases are NOT encrypted by default</remarks>
        Public Shared Function DecryptDatabase(ByVal password As String) As Boolean
            Return DecryptDatabase(password, MelraLin.Lib.Database.Properties.GetDatabaseFilename)
        End Function
        ''' <summary>
        ''' Remove the password from an encrypted file
        ''' </summary>
        ''' <returns>If the operation was succesfull</returns>
        ''' <remarks>Databases are NOT encrypted by default</remarks>
        Public Shared Function DecryptDatabase(ByVal password As String, ByVal newFilename As String) As Boolean
            ' A new file name is required. The decrypted file is reopened under that name.
            If newFilename Is Nothing Then
                Throw New System.NullReferenceException
            End If


            'Change password
            Try
                Dim file As New FileInfo(MelraLin.Lib.Database.Properties.GetDatabasePath())
                Dim newfilepath As String = String.Concat(file.Directory.FullName, "\", newFilename)

                'Close database
                MelraLin.Lib.Database.Connection.CloseDatabase(False)
                'Open database with password
                MelraLin.Lib.Database.Connection.OpenDatabase(file.FullName, password)
                'Change password to nothing
                MelraLin.Lib.Database.Connection.conn.ChangePassword("")

                'Rename database
                MelraLin.Lib.Database.Connection.CloseDatabase(False)
                If newfilepath <> file.FullName Then
                    file.MoveTo(newfilepath)
                End If
                'Reopen database
                MelraLin.Lib.Database.Connection.OpenDatabase(newfilepath)

                'Success!
                Return True
            Catch ex As Exception
                'Rethrow
                Throw ex
            End Try
        End Function

#End Region

    End Class

    Public Class Properties
        ''' <summary>
        ''' Returns the size of the current database
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetDatabaseFileSize() As Long
            Dim file As New IO.FileInfo(GetDatabasePath)
            Return file.Length
        End Function

        Public Shared Function GetDatabasePath() As String
            ' Example: "Data Source=C:\db\a.db;UTF8Encoding=True;Version=3" gives "C:\db\a.db".
            Return New SQLiteConnectionStringBuilder(MelraLin.Lib.Database.Connection.conn.ConnectionString).DataSource
        End Function

        Public Shared Function GetDatabaseDirectory() As String
            ' The file name is cut off the full path. "C:\db\a.db" (10 characters) minus "a.db"
            ' (4) is Remove(6, 4), which gives "C:\db\" with a trailing separator.
            Dim file As New FileInfo(GetDatabasePath)
            Return file.FullName.Remove(file.FullName.Length - file.Name.Length, file.Name.Length)
        End Function

        Public Shared Function GetDatabaseFilename() As String
            Return New FileInfo(GetDatabasePath).Name
        End Function

#Region "Manage database"

        ''' <summary>
        ''' Attempts to optimize the database by rebuilding it
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Sub DefragmentateDatabase()
            ' VACUUM rewrites the whole file, so GetDatabaseFileSize can be smaller afterwards.
            Dim comm As New SQLiteCommand("VACUUM", MelraLin.Lib.Database.Connection.conn)
            comm.ExecuteNonQuery()
        End Sub

#End Region

#Region "Manage the version"
        ''' <summary>
        ''' Stored in SQLite's user_version header field. A new database reads 0 until the script
        ''' sets it.
        ''' </summary>
        Public Shared Property DatabaseVersion() As Integer
            Get
                Dim comm As New SQLiteCommand("PRAGMA user_version;", MelraLin.Lib.Database.Connection.conn)
                Return CInt(comm.ExecuteScalar)
            End Get
            Set(ByVal value As Integer)
                Dim comm As New SQLiteCommand("PRAGMA user_version = " & value & ";", MelraLin.Lib.Database.Connection.conn)
                comm.ExecuteNonQuery()
            End Set
        End Property
#End Region

    End Class

End Namespace
