Imports System.IO
Imports MelraLin.UI.Common.My.Resources

Namespace Helpers

Public Class PictureHelper

    ''' <summary>
    ''' Returns bitmap from disk. Null if dialog was canceled by the user.
    ''' </summary>
    Public Shared Function GetValidImageFromDisk() As Bitmap

        ' open the dialog for the user
        Dim myDialog As OpenFileDialog = New OpenFileDialog()
        myDialog.Title = PictureSearch
        myDialog.Multiselect = False
        myDialog.FileName = String.Empty 'Reset last selected file
        myDialog.Filter = Picture & " (JPG,GIF,PNG,BMP)|*.jpg;*.png;*.bmp;*.gif"

        ' show the dialog
        If myDialog.ShowDialog <> DialogResult.OK Then
            ' Returns Nothing when the user cancels.
            Return Nothing
        End If

        ' read the file info
        Dim fi As FileInfo = New FileInfo(myDialog.FileName)

        ' check whether file is to big or bmp-Bitmap (only warn)
        If (fi.Length > 2000000) OrElse (fi.Extension.ToLower = ".bmp") Then

            ' When both checks apply, the BMP warning wins because it is assigned last.
            Dim ErrorMessage As String = Nothing

            ' 2000000 bytes matches the "2 MB" passed into the message format.
            If fi.Length > 2000000 Then
                ErrorMessage = PictureFileSizeToLarge
            End If

            If fi.Extension.ToLower = ".bmp" Then
                ErrorMessage = PictureIsBMP
            End If

            ' ask if loading should be continued,
            If MessageBox.Show(String.Format(ErrorMessage, "2 MB"), Warning, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Return Nothing

        End If

        ' loads the file from disk, through memory so the file is not kept open.
        Return New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(myDialog.FileName))) With {.Tag = fi.Name}

    End Function

    Public Shared Function Zoom(ByVal srcPicture As Bitmap, ByVal scaleFactor As Double) As Bitmap
        ' A Nothing input gives Nothing.
        If srcPicture IsNot Nothing Then
            ' Both sides are scaled and rounded, so 400x300 at 0.5 gives 200x150. A factor giving
            ' zero width or height makes the Bitmap constructor throw.
            Dim bm As Bitmap = New Bitmap(CInt(srcPicture.Width * scaleFactor), CInt(srcPicture.Height * scaleFactor))
            Using GR As Graphics = Graphics.FromImage(bm)
                ' The source is stretched to fill the whole new bitmap.
                GR.DrawImage(srcPicture, 0, 0, bm.Width, bm.Height)
            End Using
            Return bm
        Else
            Return Nothing
        End If
    End Function

    Public Shared Function GetImageFromClipBoard() As Bitmap
        If Clipboard.ContainsImage() Then
            ' Only reached when an image is present; otherwise Nothing is returned.
            Return CType(Clipboard.GetData(DataFormats.Bitmap), Image)
        End If

        Return Nothing
    End Function

End Class
End Namespace
