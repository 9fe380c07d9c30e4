' Event arguments that carry a criterion's field path; the parameterless constructor leaves Field
' as Nothing until it is set.
Namespace Query
    Public Class CritireaFieldEventArgs : Inherits EventArgs

        Private _field As String


        Public Sub New()
            MyBase.New()
        End Sub


        Public Sub New(ByVal f As String)
            MyBase.New()
            _field = f
        End Sub


        Public Property Field() As String
            Get
                Return _field
            End Get
            Set(ByVal value As String)
                _field = value
            End Set
        End Property

    End Class
End Namespace
