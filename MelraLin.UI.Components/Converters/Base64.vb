Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace Converters.Base64

    ''' <summary>
    ''' Stores a serializable object (e.g. a Font or a label sheet) as base-64 text and reads it back.
    ''' </summary>
    Public NotInheritable Class ObjectConverter
        Private Sub New()
        End Sub

        Public Shared Function ToBase64String(ByVal obj As Object) As String
            Using stream As New MemoryStream()
                Dim formatter As New BinaryFormatter()
                formatter.Serialize(stream, obj)
                Return Convert.ToBase64String(stream.ToArray())
            End Using
        End Function

        Public Shared Function FromBase64String(ByVal text As String) As Object
            Using stream As New MemoryStream(Convert.FromBase64String(text))
                Dim formatter As New BinaryFormatter()
                Return formatter.Deserialize(stream)
            End Using
        End Function
    End Class

    ''' <summary>
    ''' Stores text (UTF-8) as base-64 and reads it back.
    ''' </summary>
    Public NotInheritable Class StringConverter
        Private Sub New()
        End Sub

        Public Shared Function ToBase64String(ByVal text As String) As String
            Return Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(text))
        End Function

        Public Shared Function FromBase64String(ByVal text As String) As String
            Return System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(text))
        End Function
    End Class

End Namespace
