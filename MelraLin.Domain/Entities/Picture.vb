' Picture entity that holds a bitmap plus metadata taken from it. The bitmap is either assigned
' directly, which recomputes size and extension before the change notification, or pulled once
' from a Lazy provider the first time Picture is read. Name and FileName are processed by
' HelperValidator before storage. Extension, Size and TimesUsed have no public setters and change
' only inside this class or through their Friend fields.
Imports System.Drawing
Imports MelraLin.Domain.Helpers

Namespace Entities

    <Serializable()>
    Public Class Picture : Inherits EntityBase

#Region "Dont try this at home - Build a property from internal field, and raise events - the ugly way"

        Friend _name As String
        Friend _filename As String
        Friend _extension As String
        Friend _size As Size
        Friend _picture As Bitmap
        Friend _timesUsed As Integer

        ''' <summary>
        ''' Lazy loader for the bitmap; Lazy builds the bitmap at most once.
        ''' </summary>
        Private myPictureProvider As Lazy(Of Bitmap)


#End Region

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Stores the Lazy bitmap loader that the Picture getter reads.
        ''' </summary>
        Public Sub New(ByVal addressProvider As Lazy(Of Bitmap))
            MyBase.New()
            myPictureProvider = addressProvider
        End Sub

        Public Property FileName As String
            Get
                Return _filename
            End Get
            Set(ByVal Value As String)
                ' Stored in the form returned by HelperValidator, the same as Name.
                _filename = HelperValidator.FilterAndTrimIsNullOrEmpty(Value)

                OnPropertyChanged("FileName")
            End Set
        End Property

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                _name = HelperValidator.FilterAndTrimIsNullOrEmpty(Value)

                OnPropertyChanged("Name")
            End Set
        End Property

        Public ReadOnly Property Extension As String
            Get
                Return _extension
            End Get
        End Property

        Public ReadOnly Property Size As Size
            Get
                Return _size
            End Get
        End Property

        Public ReadOnly Property TimesUsed As Integer
            Get
                Return _timesUsed
            End Get
        End Property

        Public Property Picture As Bitmap
            Get
                ' A lazily loaded bitmap is stored without calling UpdatePictureData, so Size and
                ' Extension keep whatever their fields already held.
                If _picture Is Nothing AndAlso myPictureProvider IsNot Nothing Then _picture = myPictureProvider.Value
                Return _picture
            End Get
            Set(ByVal Value As Bitmap)
                _picture = Value

                ' Size and Extension are refreshed before PropertyChanged fires, so listeners read
                ' values that match the new bitmap.
                UpdatePictureData()

                OnPropertyChanged("Picture")
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return Name
        End Function

#Region "Private Methods"

        Private Sub UpdatePictureData()
            ' A 640 by 480 bitmap gives a Size of 640 x 480; the extension string comes from
            ' HelperPicture.Format.
            _size = New Size(_picture.Width, _picture.Height)
            _extension = HelperPicture.Format(_picture)
        End Sub

#End Region

    End Class

End Namespace
