Imports System.Data.SQLite

Namespace CountryInfo

''' <summary>
''' Country names in one language: "nl" gives the Dutch names, any other language the English ones.
''' A code or name that is not in the list gives Nothing.
''' </summary>
Public Class CountryController

    Private ReadOnly _nameColumn As String

    Public Sub New(ByVal language As String)
        _nameColumn = If(String.Equals(language, "nl", StringComparison.OrdinalIgnoreCase), "name_nl", "name_en")
    End Sub

    Public Function GetCountryByCode(ByVal code As String) As String
        Return Lookup(String.Format("SELECT {0} FROM countries WHERE code = @value", _nameColumn), code)
    End Function

    Public Function GetCodeByCountry(ByVal country As String) As String
        Return Lookup(String.Format("SELECT code FROM countries WHERE {0} = @value", _nameColumn), country)
    End Function

    ''' <summary>
    ''' Every country's name, sorted; the blank entry comes first.
    ''' </summary>
    Public Function LocalizedCountryList() As IEnumerable(Of String)
        Dim list As New List(Of String)
        Using conn As SQLiteConnection = Connection.OpenDatabase()
            Using reader As SQLiteDataReader = New SQLiteCommand(String.Format("SELECT {0} FROM countries ORDER BY {0}", _nameColumn), conn).ExecuteReader()
                While reader.Read()
                    list.Add(reader.GetString(0))
                End While
            End Using
        End Using
        Return list
    End Function

    Private Shared Function Lookup(ByVal sql As String, ByVal value As String) As String
        Using conn As SQLiteConnection = Connection.OpenDatabase()
            Dim cmd As New SQLiteCommand(sql, conn)
            cmd.Parameters.AddWithValue("@value", value)
            Return CType(cmd.ExecuteScalar(), String)
        End Using
    End Function

End Class

End Namespace
