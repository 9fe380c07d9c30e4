Imports System.Data.SQLite
Imports System.IO

Namespace CountryInfo

''' <summary>
''' The country list is CountryInfo.db beside the program (table countries: code, name_en,
''' name_nl). When the file is missing it is built from CountryInfo.txt, carried in this assembly:
''' one country a line, its two-letter ISO code, English name and Dutch name, separated by tabs. The
''' first line is blank in all three, so a blank code gives a blank name and heads the list.
''' </summary>
Public Class Connection

    Public Shared Property DatabaseLocation As String

    Private Shared ReadOnly Property ConnectionString As String
        Get
            Return String.Format("Data Source=""{0}"";Version=3;FailIfMissing=True;", DatabaseLocation)
        End Get
    End Property

    ''' <summary>
    ''' An open connection to the country list; the caller closes it.
    ''' </summary>
    Friend Shared Function OpenDatabase() As SQLiteConnection
        If Not File.Exists(DatabaseLocation) Then CreateDatabase()

        Dim conn As New SQLiteConnection(ConnectionString)
        conn.Open()
        Return conn
    End Function

    Private Shared Sub CreateDatabase()
        SQLiteConnection.CreateFile(DatabaseLocation)

        Using conn As New SQLiteConnection(ConnectionString)
            conn.Open()
            Using tr As SQLiteTransaction = conn.BeginTransaction()
                Call New SQLiteCommand("CREATE TABLE countries (code TEXT PRIMARY KEY, name_en TEXT, name_nl TEXT)", conn).ExecuteNonQuery()

                Dim cmd As New SQLiteCommand("INSERT INTO countries (code, name_en, name_nl) VALUES (@code, @en, @nl)", conn)
                Using reader As New StreamReader(GetType(Connection).Assembly.GetManifestResourceStream("MelraLin.UI.Common.CountryInfo.txt"))
                    Do While reader.Peek() >= 0
                        Dim fields() As String = reader.ReadLine().Split(ControlChars.Tab)
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@code", fields(0))
                        cmd.Parameters.AddWithValue("@en", fields(1))
                        cmd.Parameters.AddWithValue("@nl", fields(2))
                        cmd.ExecuteNonQuery()
                    Loop
                End Using

                tr.Commit()
            End Using
        End Using
    End Sub

End Class

End Namespace
