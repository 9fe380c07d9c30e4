' Reads a report's filter lines from melralin_reporting_lines and rebuilds them as typed line
' objects.
Imports System.Data.SQLite

Namespace Reporting
    Public Class LineSelections
        Private Const COMPANY_FIELDS_OFFSET As Integer = 2000

        Private Shared Function convertToLineCollection(reader As SQLiteDataReader) As LineCollection
            Dim objLines As New LineCollection

            Do While reader.Read

                Dim objLine As LineBase

                ' Column positions follow the melralin_reporting_lines table order: 0 line id, 2
                ' field, 3 operator, 4 and 5 expressions.
                If reader.GetInt32(2) >= COMPANY_FIELDS_OFFSET Then
                    objLine = New LineCompany
                Else
                    objLine = New LineContact
                End If

                With objLine
                    .m_ID = reader.GetInt32(0)

                    ' Null columns leave the new line's defaults from LineBase in place.
                    If Not reader.IsDBNull(2) Then .m_field = reader.GetInt32(2)
                    If Not reader.IsDBNull(3) Then .m_operator = CType(reader.GetInt32(3), LineBase.Operators)
                    If Not reader.IsDBNull(4) Then .m_expression1 = reader.GetString(4)
                    If Not reader.IsDBNull(5) Then .m_expression2 = reader.GetString(5)

                End With

                objLines.Add(objLine)
            Loop

            Return objLines
        End Function

        Public Shared Function selectLinesByReport(reportId As Integer) As LineCollection
            ' Using closes the reader once all rows are converted; callers of the Raw variant must
            ' dispose the reader they get themselves.
            Using reader As SQLiteDataReader = selectLinesByReportRaw(reportId)
                Return convertToLineCollection(reader)
            End Using
        End Function

        Public Shared Function selectLinesByReportRaw(reportId As Integer) As SQLiteDataReader
            ' The id is formatted into the text in quotes, so the command carries no parameters.
            Dim comsql As New SQLiteCommand(String.Format("SELECT * FROM melralin_reporting_lines WHERE report_id = '{0}'", reportId), Database.Connection.conn)
            Return comsql.ExecuteReader()
        End Function

    End Class
End Namespace
