''' <summary>
''' A note that a print document records while printing, shown to the user afterwards; Warning
''' marks a problem (for example a value cut to fit its column).
''' </summary>
Public Class PrintMessage

    Private ReadOnly _text As String
    Private ReadOnly _warning As Boolean

    Public Sub New(ByVal text As String)
        Me.New(text, False)
    End Sub

    Public Sub New(ByVal text As String, ByVal warning As Boolean)
        Me._text = text
        Me._warning = warning
    End Sub

    Public ReadOnly Property Text As String
        Get
            Return Me._text
        End Get
    End Property

    Public ReadOnly Property Warning As Boolean
        Get
            Return Me._warning
        End Get
    End Property

End Class
