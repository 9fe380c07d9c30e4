' A Group that adds no members of its own beyond a constructor.
Namespace Entities
    <Serializable()>
    Public Class Directory : Inherits Group

        Public Sub New()
            MyBase.New()
        End Sub

    End Class

End Namespace
