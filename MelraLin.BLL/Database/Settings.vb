Imports System.IO
Imports Connection = MelraLin.DAL.Settings.Connection

Namespace Database
''' <summary>
''' The address book file in use: where it is, whether one is open, its version, and making a new
''' one. Everything is passed on to the DAL's Connection.
''' </summary>
Public Class Settings

    ''' <summary>
    ''' The path of the open book; Nothing closes it.
    ''' </summary>
    Public Shared Property DatabaseLocation() As String
        Get
            Return Connection.DatabaseLocation
        End Get
        Set(ByVal value As String)
            Connection.DatabaseLocation = value
        End Set
    End Property

    Public Shared Function IsOpen() As Boolean
        Return Not String.IsNullOrEmpty(Connection.DatabaseLocation)
    End Function

    ''' <summary>
    ''' The folder that holds the open book.
    ''' </summary>
    Public Shared ReadOnly Property DatabaseDirectory() As String
        Get
            If Not IsOpen() Then Return Nothing
            Return Path.GetDirectoryName(Path.GetFullPath(Connection.DatabaseLocation))
        End Get
    End Property

    ''' <summary>
    ''' 0 when the open book has the application's version, below 0 when it is older (it needs a
    ''' migration), above 0 when it is newer.
    ''' </summary>
    Public Shared Function CheckDatabaseVersion() As Integer
        Return Connection.CheckDatabaseVersion()
    End Function

    ''' <summary>
    ''' Makes a new, empty book at path, replacing any file there. It does not open it.
    ''' </summary>
    Public Shared Function CreateDatabase(ByVal path As String) As Boolean
        Connection.CreateDatabase(path)
        Return True
    End Function

End Class
End Namespace
