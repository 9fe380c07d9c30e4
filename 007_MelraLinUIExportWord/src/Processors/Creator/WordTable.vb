Namespace Processors.Creator

Public Class WordTable

    Public Sub New()
        Me.Size = 10
    End Sub

    Public Property wDoc As Microsoft.Office.Interop.Word.Document
    ''' <summary>
    ''' Ordered label/value rows; rows are written in the order they were added.
    ''' </summary>
    Public Property Values As New List(Of KeyValuePair(Of String, String))
    Public Property Size As Integer

End Class

End Namespace
