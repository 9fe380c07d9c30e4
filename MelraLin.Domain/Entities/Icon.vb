' Named icon entity that holds a bitmap; both setters mark the entity dirty and raise
' PropertyChanged.
Imports System.Drawing
Imports MelraLin.Domain.Helpers

Namespace Entities

    <Serializable()>
    Public Class Icon : Inherits EntityBase

#Region "Dont try this at home - Build a property from internal field, and raise events - the ugly way"

        Friend _name As String
        Friend _icon As Bitmap

#End Region

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property Icon As Bitmap
            Get
                Return _icon
            End Get
            Set(ByVal value As Bitmap)
                _icon = value
                OnPropertyChanged("Icon")
            End Set
        End Property

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                ' The value passes through HelperValidator.FilterAndTrimIsNullOrEmpty before it is
                ' stored, so Name returns that processed form rather than the exact input.
                _name = HelperValidator.FilterAndTrimIsNullOrEmpty(Value)
                OnPropertyChanged("Name")
            End Set
        End Property

        ''' <summary>
        ''' Goes through Name, so it shows the processed name.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Name
        End Function

    End Class

End Namespace
