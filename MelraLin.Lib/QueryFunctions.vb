' Shared helpers that build SQL text, normalize string input for entity setters, and run reader
' queries on the shared Connection.conn.
Imports System.Text
Imports MelraLin.Lib.Database
Imports System.Data.SQLite

Public Class QueryFunctions
    Public Shared Function makeInClause(ByVal Field As String, ByVal values As List(Of Integer)) As String
        Dim str As New StringBuilder
        For i As Integer = 0 To values.Count - 1
            ' Values are appended as numbers; for example, Field "Id" with 4 and 7 gives " Id IN
            ' (4,7)", and the leading space lets it follow other SQL text directly.
            If i = 0 Then str.Append(Space(1) & Field & " IN (" & values(i))
            If i > 0 Then str.Append("," & values(i))
        Next
        str.Append(")")

        Return str.ToString
    End Function
    Friend Shared Function validateStringInput(ByVal str As String) As String
        If str Is Nothing Then Return Nothing
        If str = String.Empty Then Return Nothing
        ' Trimming is used only for the blank check; the returned text keeps its original spaces.
        If str.Trim = String.Empty Then Return Nothing
        Return str
    End Function

    ''' <summary>
    ''' Runs on Connection.conn, so a database must be open first; the caller owns the returned
    ''' reader and must close it.
    ''' </summary>
    Public Shared Function Query(ByVal SqlStr As String) As SQLiteDataReader
        Return Query(New SQLiteCommand(SqlStr, MelraLin.Lib.Database.Connection.conn))
    End Function

    Public Shared Function Query(ByVal Sql As SQLiteCommand) As SQLiteDataReader
        Return Sql.ExecuteReader
    End Function
End Class
