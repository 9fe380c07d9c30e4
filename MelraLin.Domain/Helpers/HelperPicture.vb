' Maps a bitmap's underlying format to a short display name by comparing its RawFormat with each
' built-in ImageFormat in turn.
Imports System.Drawing
Imports System.Drawing.Imaging

Namespace Helpers
Public Class HelperPicture

    ''' <summary>
    ''' Format as String
    ''' </summary>
    Public Shared Function Format(ByVal Picture As Bitmap) As String
        ' Stays "-" when a bitmap is given but its format matches none of the listed ImageFormat
        ' values.
        Dim formatStr As String = "-"
        If Not Picture Is Nothing Then
            ' ImageFormat equality compares format GUIDs, and the first matching branch wins. A
            ' bitmap built in memory rather than loaded from a file reports MemoryBmp.
            With Picture.RawFormat
                If .Equals(ImageFormat.Bmp) Then
                    formatStr = "BMP"
                ElseIf .Equals(ImageFormat.Emf) Then
                    formatStr = "EMF"
                ElseIf .Equals(ImageFormat.Exif) Then
                    formatStr = "EXIF"
                ElseIf .Equals(ImageFormat.Gif) Then
                    formatStr = "GIF"
                ElseIf .Equals(ImageFormat.Icon) Then
                    formatStr = "Icon"
                ElseIf .Equals(ImageFormat.Jpeg) Then
                    formatStr = "JPEG"
                ElseIf .Equals(ImageFormat.MemoryBmp) Then
                    formatStr = "MemoryBMP"
                ElseIf .Equals(ImageFormat.Png) Then
                    formatStr = "PNG"
                ElseIf .Equals(ImageFormat.Tiff) Then
                    formatStr = "TIFF"
                ElseIf .Equals(ImageFormat.Wmf) Then
                    formatStr = "WMF"
                End If
            End With
        Else
            ' A missing bitmap gives an empty string, which differs from the "-" returned for an
            ' unknown format.
            formatStr = String.Empty
        End If
        Return formatStr
    End Function

End Class
End Namespace
