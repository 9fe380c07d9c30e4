Namespace Helpers
    Friend Class HelperImageFormat
        ''' <summary>
        ''' The format an image is stored in: its own RawFormat, so the stored bytes keep the
        ''' encoding it was loaded with, or PNG when that format has no encoder.
        ''' </summary>
        Public Shared Function StoreFormat(ByVal image As Image) As Imaging.ImageFormat
            Dim format As Imaging.ImageFormat = image.RawFormat
            If Not Array.Exists(Imaging.ImageCodecInfo.GetImageEncoders(), Function(c) c.FormatID = format.Guid) Then format = Imaging.ImageFormat.Png
            Return format
        End Function
    End Class
End Namespace
