' Extends Occupation with a link to the Contact who holds the position; the Contact setter stores
' the reference unfiltered and raises a change notification.
Imports MelraLin.Domain.Exceptions

Namespace Entities

    <Serializable()> _
    Public Class Employee
        Inherits Occupation

        Friend _contact As Contact

        Public Sub New()
            MyBase.New()
        End Sub

        Public Property Contact As Contact
            Get
                Return _contact
            End Get
            Set(ByVal value As Contact)
                _contact = value
                OnPropertyChanged("Contact")
            End Set
        End Property
    End Class

End Namespace
