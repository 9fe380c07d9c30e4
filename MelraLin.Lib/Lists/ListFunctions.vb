' Reads and replaces the contents of simple lookup tables. There is one table per ListType member,
' and the member's name is used directly as the table name.
Imports System.Data.SQLite
Imports System.Text
Imports MelraLin.Lib.Database.Connection
Namespace Lists
Public Class ListFunctions
    Enum ListType
        melralin_list_countries
        melralin_list_titles
    End Enum
    ''' <summary>
    ''' Returns the second column of every row in the order SQLite yields them; for example,
    ''' ListType.melralin_list_titles reads FROM melralin_list_titles.
    ''' </summary>
    Public Shared Function getValues(ByVal type As ListType) As List(Of String)
        Dim returnlist As New List(Of String)
        Using cmd As New SQLiteCommand(String.Format("SELECT * FROM {0}", type.ToString), conn)
            Using reader As SQLiteDataReader = cmd.ExecuteReader
                While reader.Read
                    returnlist.Add(reader.GetString(1))
                End While
            End Using
        End Using
        Return returnlist
    End Function
    Public Shared Sub insertValues(ByVal values As List(Of String), ByVal type As ListType)
        Dim cmd As SQLiteCommand
        Dim sql As StringBuilder
        Dim i As Integer
        ' The DELETE and the INSERTs go into one batch inside a transaction. For values
        ' {"Mr","Ms"}, the SQL is a DELETE followed by two INSERTs bound to @value0 and @value1.
        ' If execution fails, disposing the uncommitted transaction rolls it back and the old rows
        ' remain. An empty list simply empties the table.
        Using transaction As SQLiteTransaction = conn.BeginTransaction
            sql = New StringBuilder

            'Cleanup
            sql.Append(String.Format("DELETE FROM {0};", type.ToString))

            'Insert
            For i = 0 To values.Count - 1
                sql.Append(String.Format("INSERT INTO {0} (title_name) VALUES (@value{1});", type.ToString, i))
            Next

            cmd = New SQLiteCommand(sql.ToString, conn)
            For i = 0 To values.Count - 1
                cmd.Parameters.AddWithValue("@value" & i.ToString, values(i))
            Next
            cmd.ExecuteNonQuery()

            transaction.Commit()
        End Using
    End Sub
End Class
End Namespace
