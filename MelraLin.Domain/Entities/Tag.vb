' Simple named tag entity; setting the name marks it dirty and raises PropertyChanged.
Namespace Entities

    <Serializable()>
    Public Class Tag : Inherits EntityBase

#Region "Dont try this at home - Build a property from internal field, and raise events - the ugly way"

        Friend _name As String

#End Region

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(ByVal Value As String)
                ' Stored in the form returned by HelperValidator.FilterAndTrimIsNullOrEmpty;
                ' ToString shows that same stored form.
                _name = Helpers.HelperValidator.FilterAndTrimIsNullOrEmpty(Value)
                OnPropertyChanged("Name")
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return Name
        End Function

    End Class

End Namespace
