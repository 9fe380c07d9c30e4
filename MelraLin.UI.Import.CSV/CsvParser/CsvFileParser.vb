Imports System.Text
Imports Microsoft.VisualBasic.FileIO

Namespace CsvParser
''' <summary>
''' Reads a delimited text file into a DataTable of strings, one row per record. The first line is
''' data like any other (the user matches the columns to fields); columns are added as the widest
''' record needs them. A line that cannot be parsed is reported through MalformedLineException and
''' left out, and parsing goes on with the next line.
''' </summary>
Public Class CsvFileParser

    Public Event MalformedLineException As EventHandler(Of CsvParserMalformedLineEventArgs)

    Public Property Path As String
    Public Property Delimiter As String = ";"
    Public Property Encoding As Encoding = Encoding.Default

    ''' <summary>
    ''' The records of the file, or Nothing when it holds none.
    ''' </summary>
    Public Function ParseCsv() As DataTable
        Dim table As New DataTable
        Using parser As New TextFieldParser(Path, Encoding)
            parser.TextFieldType = FieldType.Delimited
            parser.SetDelimiters(Delimiter)
            parser.HasFieldsEnclosedInQuotes = True

            While Not parser.EndOfData
                Dim fields As String()
                Try
                    fields = parser.ReadFields()
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    RaiseEvent MalformedLineException(Me, New CsvParserMalformedLineEventArgs(ex.LineNumber))
                    Continue While
                End Try
                If fields Is Nothing Then Continue While

                While table.Columns.Count < fields.Length
                    table.Columns.Add(CStr(table.Columns.Count + 1), GetType(String))
                End While
                table.Rows.Add(fields)
            End While
        End Using

        If table.Rows.Count = 0 Then Return Nothing
        Return table
    End Function

End Class
End Namespace
