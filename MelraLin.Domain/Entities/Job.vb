' Occupation entity that also links to a Company; assigning the company marks the job dirty and
' raises PropertyChanged.
Namespace Entities
    <Serializable()>
    Public Class Job : Inherits Occupation

#Region "Dont try this at home - Build a property from internal field, and raise events - the ugly way"

        Friend _company As Company

#End Region

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property Company As Company
            Get
                Return _company
            End Get
            Set(ByVal value As Company)
                ' Only the reference is stored, and no event of the company is handled here.
                _company = value
                OnPropertyChanged("Company")
            End Set
        End Property

    End Class

End Namespace
