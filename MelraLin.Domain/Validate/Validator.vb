' Wraps the IValidatable given at construction and forwards each Validate call to it.
Namespace Validate
Public Class Validator

    Private _validatableObject As IValidatable

    Public Sub New(ByVal validatableObject As IValidatable)
        _validatableObject = validatableObject
    End Sub

    Public Function Validate() As Boolean
        ' A null target counts as invalid instead of throwing.
        If _validatableObject Is Nothing Then
            Return False
        End If
        Return _validatableObject.Validate()
    End Function

End Class
End Namespace
