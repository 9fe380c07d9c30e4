Imports System.Data.SQLite

Namespace Global.MelraLin.UI.Settings

''' <summary>
''' Recently opened paths, kept per type in melralin_recently_opened of Options.db. A path opened
''' again moves to the top instead of standing twice.
''' </summary>
Public Class RecentlyOpened

    ''' <summary>
    ''' The numbers are what the type column stores (through CInt), so renumbering a member would
    ''' leave rows already stored under its old number.
    ''' </summary>
    Public Enum LastOpendTypes
        Database = 1
        Opened = 2
    End Enum

    ''' <summary>
    ''' Deleting any row with the same path and type before inserting keeps one row per path and
    ''' type, and the new row is the one getPaths lists first as long as ids rise with each insert.
    ''' </summary>
    Public Shared Sub insertPath(ByVal path As String, ByVal type As LastOpendTypes)
        Using conn As SQLiteConnection = Connection.OpenDatabase()
            Dim delete As New SQLiteCommand("DELETE FROM melralin_recently_opened WHERE path = @path AND type = @type", conn)
            delete.Parameters.AddWithValue("@path", path)
            delete.Parameters.AddWithValue("@type", CInt(type))
            delete.ExecuteNonQuery()

            Dim insert As New SQLiteCommand("INSERT INTO melralin_recently_opened (path, type) VALUES (@path, @type)", conn)
            insert.Parameters.AddWithValue("@path", path)
            insert.Parameters.AddWithValue("@type", CInt(type))
            insert.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The paths of one type, the last opened first.
    ''' </summary>
    Public Shared Function getPaths(ByVal type As LastOpendTypes) As IList(Of String)
        ' Built fresh on each call and empty when the type has no rows, so callers never get
        ' Nothing.
        Dim paths As New List(Of String)
        Using conn As SQLiteConnection = Connection.OpenDatabase()
            ' Descending id puts the most recently inserted row first.
            Dim cmd As New SQLiteCommand("SELECT path FROM melralin_recently_opened WHERE type = @type ORDER BY id DESC", conn)
            cmd.Parameters.AddWithValue("@type", CInt(type))
            Using reader As SQLiteDataReader = cmd.ExecuteReader()
                While reader.Read()
                    paths.Add(reader.GetString(0))
                End While
            End Using
        End Using
        Return paths
    End Function

    ''' <summary>
    ''' Only rows of the given type go; the other type's list is left as it was.
    ''' </summary>
    Public Shared Sub deleteAll(ByVal type As LastOpendTypes)
        Using conn As SQLiteConnection = Connection.OpenDatabase()
            Dim cmd As New SQLiteCommand("DELETE FROM melralin_recently_opened WHERE type = @type", conn)
            cmd.Parameters.AddWithValue("@type", CInt(type))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class

End Namespace
