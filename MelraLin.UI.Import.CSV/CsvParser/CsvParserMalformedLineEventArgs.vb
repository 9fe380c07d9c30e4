Namespace CsvParser
''' <summary>
''' The line of the file (counted from 1) that could not be parsed.
''' </summary>
Public Class CsvParserMalformedLineEventArgs
    Inherits EventArgs

    Public Sub New(ByVal lineNumber As Long)
        Me.LineNumber = lineNumber
    End Sub

    Public ReadOnly Property LineNumber As Long
End Class
End Namespace
