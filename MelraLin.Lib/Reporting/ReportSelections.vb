' Loads reports from melralin_reporting, optionally filtered by report type, and attaches each
' report's filter lines. The Raw functions return open readers, which the conversion takes over
' and closes.
Imports System.Data.SQLite

Namespace Reporting
    Public Class ReportSelections

        Public Enum SelectType
            All
            ContactReports
            CompanyReports
        End Enum

        ''' <summary>
        ''' Column positions follow the melralin_reporting table order: 0 id, 1 name, 2 type. Each
        ''' report triggers one more query to load its lines, and that query runs while this reader
        ''' is still open.
        ''' </summary>
        Private Shared Function convertToReportCollection(reader As SQLiteDataReader) As ReportCollection
            Dim objReports As New ReportCollection

            ' Disposing here closes the reader that selectAllRaw or selectReportRaw opened, so
            ' callers pass it on and do not close it themselves.
            Using reader
                Do While reader.Read

                    Dim objReport As IReport

                    ' Only 0 maps to a contact report; any other stored type, including unknown
                    ' values, becomes a company report.
                    If reader.GetInt32(2) = ReportFunctions.REPORT_CONTACT Then
                        objReport = New ReportContact
                    Else
                        objReport = New ReportCompany
                    End If

                    With objReport
                        .Id = reader.GetInt32(0)

                        ' A null name leaves Name as Nothing, and such a report cannot be saved
                        ' again until a name is set.
                        If Not reader.IsDBNull(1) Then .Name = reader.GetString(1)

                    End With

                    objReport.ReportLines = LineSelections.selectLinesByReport(objReport.Id)

                    objReports.Add(objReport)
                Loop
            End Using

            Return objReports
        End Function

        Public Shared Function selectAll(ByVal Type As SelectType) As ReportCollection
            Return convertToReportCollection(selectAllRaw(Type))
        End Function

        Public Shared Function selectAll() As ReportCollection
            Return convertToReportCollection(selectAllRaw(SelectType.All))
        End Function

        ''' <summary>
        ''' The type constants are concatenated into the text, and names are sorted by LOWER so
        ''' ordering ignores case; All adds no WHERE clause.
        ''' </summary>
        Public Shared Function selectAllRaw(ByVal Type As SelectType) As SQLiteDataReader
            Dim comsql As SQLiteCommand
            Dim q As String = "SELECT * FROM melralin_reporting"


            If Type = SelectType.ContactReports Then
                q &= " WHERE report_type = " & ReportFunctions.REPORT_CONTACT

            ElseIf Type = SelectType.CompanyReports Then
                q &= " WHERE report_type = " & ReportFunctions.REPORT_COMPANY

            End If
            q &= " ORDER BY LOWER(report_name)"

            comsql = New SQLiteCommand(q, Database.Connection.conn)

            Return comsql.ExecuteReader
        End Function

        ''' <summary>
        ''' Returns the first converted report, or Nothing when no row has this id.
        ''' </summary>
        Public Shared Function selectReport(id As Integer) As IReport
            Dim objReports As ReportCollection = convertToReportCollection(selectReportRaw(id))

            If objReports.Count = 0 Then Return Nothing
            Return objReports(0)
        End Function

        Public Shared Function selectReportRaw(id As Integer) As SQLiteDataReader
            Dim comsql As SQLiteCommand

            comsql = New SQLiteCommand("SELECT * FROM melralin_reporting WHERE report_id=@report_id ORDER BY LOWER(report_name)", Database.Connection.conn)
            comsql.Parameters.Add("@report_id", Data.DbType.Int32).Value = id

            Return comsql.ExecuteReader
        End Function

    End Class
End Namespace
