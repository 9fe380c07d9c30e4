Imports Connection = MelraLin.DAL.Settings.Connection

Namespace Database
''' <summary>
''' Upkeep of the open address book file.
''' </summary>
Public Class Utilities

    ''' <summary>
    ''' Compacts the file (VACUUM).
    ''' </summary>
    Public Shared Sub DefragmentateDatabase()
        Connection.DefragmentateDatabase()
    End Sub

    ''' <summary>
    ''' The lines of SQLite's integrity check; a sound file gives the single line "ok".
    ''' </summary>
    Public Shared Function IntegrityCheck() As IList(Of String)
        Return Connection.IntegrityCheck()
    End Function

End Class
End Namespace
