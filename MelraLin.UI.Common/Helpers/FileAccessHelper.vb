' Probes whether a file or folder can be used. ValidFilePermission opens an existing file and
' reads up to three bytes, maps an IOException to FileInUseByOtherProcess and an
' UnauthorizedAccessException to NoAccess, and treats a missing file as Ok. ValidFolderPermission
' creates and deletes a test file beside the path and reports NoAccess on any exception.
Imports System.IO
Imports System.Text

Namespace Helpers


Public Class FileAccessHelper

    Public Enum FilePermissionsResult
        Ok = 1
        NoAccess = 10
        FileInUseByOtherProcess = 20
    End Enum

    Public Shared Function ValidFilePermission(filePath As String) As FilePermissionsResult

        Try
            If File.Exists(filePath) Then

                ' File.Open with only a mode requests read-write access and no sharing, so a
                ' read-only file or one held open elsewhere fails here.
                Using fileStream As FileStream = File.Open(filePath, FileMode.Open)

                    Dim bytes(2) As Byte
                    Dim encoding As New UTF8Encoding(True)
                    fileStream.Read(bytes, 0, bytes.Length)
                    Console.WriteLine(encoding.GetString(bytes))

                End Using

            End If

            Return FilePermissionsResult.Ok

        Catch ex As IOException
            Return FilePermissionsResult.FileInUseByOtherProcess
        Catch ex As UnauthorizedAccessException
            Return FilePermissionsResult.NoAccess
        End Try

    End Function

    Public Shared Function ValidFolderPermission(filePath As String) As FilePermissionsResult

        Try
            Dim testPath = filePath & ".journal-test" 'Muste in .journal enden, da .loc wieder gesperrt

            Dim x = File.Create(testPath)
            x.Close()
            x.Dispose()

            File.Delete(testPath)

        Catch ex As Exception
            Return FilePermissionsResult.NoAccess
        End Try

        Return FilePermissionsResult.Ok
    End Function

End Class
End Namespace
