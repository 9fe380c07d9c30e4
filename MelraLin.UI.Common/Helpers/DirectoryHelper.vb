' Reads the directory held by DataDirectoryHelper and optionally appends a subfolder with
' Path.Combine; nothing is created on disk.
Namespace Helpers

Public Class DirectoryHelper

    Public Shared Function GetDataDirectory() As String
        Return DataDirectoryHelper.DataDirectory
    End Function

    Public Shared Function GetDataDirectory(subFolder As String) As String
        Return IO.Path.Combine(GetDataDirectory(), subFolder)
    End Function

End Class
End Namespace
