' Holds the location of the SQLite database file for the whole process and builds connection
' strings from it; every operation here opens its own connection through SQLiteFactory, runs its
' command and disposes the connection. It also vacuums and integrity-checks the file, creates a
' new database from a DDL script embedded in the assembly, and reads and writes the schema number
' kept in user_version for CheckDatabaseVersion to compare. DatabaseLocation must be set before
' any member that uses the parameterless ConnectionString.
Imports System.Drawing
Imports System.IO
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.Reflection

Namespace Settings
    Public Class Connection


        ''' <summary>
        ''' Shared across the process; the parameterless ConnectionString, DatabaseFilename and
        ''' every database call here read it.
        ''' </summary>
        Private Shared _databaseLocation As String
        ''' <summary>
        ''' Gets or sets the Database Location
        ''' </summary>
        ''' <returns>the string representing the location of the database</returns>
        ''' <remarks></remarks>
        Public Shared Property DatabaseLocation() As String
            Get
                Return Connection._databaseLocation
            End Get
            Set(ByVal value As String)
                Connection._databaseLocation = value
                If value = Nothing Then Exit Property
                If String.IsNullOrWhiteSpace(value) = True Then Exit Property

            End Set
        End Property

        ''' <summary>
        ''' Gets the ConnectionString to the database (use this in software)
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared ReadOnly Property ConnectionString As String
            Get
                Return Connection.ConnectionString(_databaseLocation)
            End Get

        End Property

        ''' <summary>
        ''' Gets the connectionString to a specific file (use this when creating a new file)
        ''' </summary>
        ''' <param name="path">the path to use</param>
        ''' <returns>a connection string</returns>
        ''' <remarks></remarks>
        Public Shared ReadOnly Property ConnectionString(ByVal path As String) As String
            Get
                ' FailIfMissing=True makes opening a path with no file raise an error instead of
                ' creating one, and Foreign Keys=True turns on foreign-key enforcement for each
                ' connection. The path is quoted so that spaces in it are kept.
                Return String.Format("Data Source=""{0}"";" & _
                                     "UTF8Encoding=True;Version=3;Pooling=True;Max Pool Size=100;Foreign Keys=True;" & _
                                     "FailIfMissing=True;", path)

            End Get

        End Property

        ''' <summary>
        ''' Schema number this assembly expects; CheckDatabaseVersion subtracts it from the file's
        ''' user_version.
        ''' </summary>
        Private Const DATABASE_VERSION As Integer = 5

        ''' <summary>
        ''' Gets the required version or the running version of the application
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared ReadOnly Property ApplicationDatabaseVersion As Integer
            Get
                Return DATABASE_VERSION
            End Get
        End Property

        ''' <summary>
        ''' gets the filename of the database
        ''' </summary>
        ''' <returns>Database Filename without path, or nothing if no database is loaded</returns>
        ''' <remarks></remarks>
        Public Shared ReadOnly Property DatabaseFilename As String
            Get
                If Not String.IsNullOrEmpty(_databaseLocation) Then
                    ' Only the name part is returned, so a location of D:\Data\Book.db3 gives
                    ' Book.db3.
                    Return New FileInfo(_databaseLocation).Name
                End If
                Return Nothing
            End Get
        End Property

        Public Shared Sub DefragmentateDatabase()
            Dim _files As SQLiteFactory = SQLiteFactory.Instance
            Using _cnn As DbConnection = _files.CreateConnection
                _cnn.ConnectionString = Connection.ConnectionString
                _cnn.Open()
                ' VACUUM rebuilds the database file, copying live data into fresh pages so free
                ' space is given back.
                Dim _cmd As New SQLiteCommand("VACUUM", _cnn)
                _cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Shared Function IntegrityCheck() As IList(Of String)
            Dim _files As SQLiteFactory = SQLiteFactory.Instance
            Dim _result As New List(Of String)
            Using _cnn As DbConnection = _files.CreateConnection
                _cnn.ConnectionString = Connection.ConnectionString
                _cnn.Open()

                ' integrity_check returns one row per problem found, or a single row reading ok
                ' when there are none; each row's text is collected in order.
                Using _cmd As New SQLiteCommand("PRAGMA  integrity_check", _cnn), _rdr As SQLiteDataReader = _cmd.ExecuteReader

                    While _rdr.Read
                        _result.Add(_rdr.GetString(0))
                    End While
                End Using
            End Using
            Return _result
        End Function

        ''' <summary>
        ''' Any existing file at the path is deleted first, so its data is lost. Failures while
        ''' deleting, creating or running the script surface as exceptions; otherwise True is
        ''' returned.
        ''' </summary>
        Public Shared Function CreateDatabase(ByVal path As String) As Boolean
            Dim _file As FileInfo

            _file = New FileInfo(path)
            'delte the database if it exists
            If _file.Exists Then
                Try
                    File.Delete(path)
                Catch ex As Exception
                    Throw ex
                End Try

            End If
            'create the database
            SQLiteConnection.CreateFile(path)
            Dim _asm As Assembly = Assembly.GetExecutingAssembly
            Dim _nameSpace As String = _asm.GetName.Name.ToString
            Dim _ddl As String = String.Empty
            ' The resource name is the assembly name followed by ._NewDatabaseDDL.txt; if no such
            ' resource is found, the script text stays empty.
            Dim _stream As Stream = _asm.GetManifestResourceStream(_nameSpace & "._NewDatabaseDDL.txt")
            If _stream IsNot Nothing Then
                Dim _reader As New StreamReader(_stream)
                _ddl = _reader.ReadToEnd()
                _reader.Close()
            End If

            Using _cnn As DbConnection = SQLiteFactory.Instance.CreateConnection
                ' This connection uses the given path, not DatabaseLocation. The file made by
                ' CreateFile above must already exist because the connection string sets
                ' FailIfMissing.
                _cnn.ConnectionString = Connection.ConnectionString(path)
                _cnn.Open()

                Dim _cmd2 As New SQLiteCommand(_ddl, _cnn)

                _cmd2.ExecuteNonQuery()

            End Using
            Return True

        End Function

        Public Shared Property DatabaseVersion As Integer
            Get
                Using cnn As DbConnection = SQLiteFactory.Instance.CreateConnection
                    cnn.ConnectionString = ConnectionString
                    cnn.Open()
                    ' user_version is an integer kept in the database header; the scalar result is
                    ' converted to Integer on return.
                    Return New SQLiteCommand("PRAGMA user_version;", cnn).ExecuteScalar
                End Using
            End Get
            Set(ByVal value As Integer)
                Using cnn As DbConnection = SQLiteFactory.Instance.CreateConnection
                    cnn.ConnectionString = ConnectionString
                    cnn.Open()
                    Dim cmd As New SQLiteCommand("PRAGMA user_version = " & value & ";", cnn)
                    cmd.ExecuteNonQuery()
                End Using
            End Set
        End Property

        ''' <summary>
        ''' For example, a file at version 3 checked against an expected 5 gives -2, meaning older
        ''' than required.
        ''' </summary>
        Public Shared Function CheckDatabaseVersion() As Integer
            'returns 0 if correct version
            'returns <0 if version is <version
            'returns >0 if version is >version
            Return DatabaseVersion - DATABASE_VERSION
        End Function

    End Class
End Namespace
