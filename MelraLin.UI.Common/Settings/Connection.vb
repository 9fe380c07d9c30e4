Imports System.Data.SQLite
Imports System.IO

Namespace Global.MelraLin.UI.Settings

''' <summary>
''' The program's own options file, Options.db in the data folder (not the address book). Table
''' melralin_options holds name/value rows, melralin_recently_opened the recently opened paths.
''' </summary>
Public Class Connection

    Public Shared Property DatabaseLocation As String

    Private Shared ReadOnly Property ConnectionString As String
        Get
            Return String.Format("Data Source=""{0}"";Version=3;FailIfMissing=True;", DatabaseLocation)
        End Get
    End Property

    ''' <summary>
    ''' Creates the options file when it is missing and any table it lacks, and notes the kind of
    ''' data folder the program runs with (My Documents, Local Application Data or beside the program).
    ''' A damaged file throws.
    ''' </summary>
    Public Shared Sub CheckDatabaseScheme(ByVal dataDirLocation As Integer)
        If Not File.Exists(DatabaseLocation) Then SQLiteConnection.CreateFile(DatabaseLocation)

        Using conn As SQLiteConnection = OpenDatabase()
            Call New SQLiteCommand("CREATE TABLE IF NOT EXISTS melralin_options (option_name TEXT PRIMARY KEY, option_value)", conn).ExecuteNonQuery()
            Call New SQLiteCommand("CREATE TABLE IF NOT EXISTS melralin_recently_opened (id INTEGER PRIMARY KEY AUTOINCREMENT, path TEXT NOT NULL, type INTEGER NOT NULL)", conn).ExecuteNonQuery()
        End Using

        Configuration.SetValue("DataDirLocation", dataDirLocation)
    End Sub

    ''' <summary>
    ''' An open connection to the options file; the caller closes it.
    ''' </summary>
    Friend Shared Function OpenDatabase() As SQLiteConnection
        Dim conn As New SQLiteConnection(ConnectionString)
        conn.Open()
        Return conn
    End Function

End Class

End Namespace
