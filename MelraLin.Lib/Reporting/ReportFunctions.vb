' Writes, deletes and checks reports in melralin_reporting, and turns a report's filter lines into
' a parameterised SQLite query. Saving commits the report row first and then hands the lines to
' LineFunctions.SaveLines, which runs its own transaction.
Imports System.Data.SQLite

Namespace Reporting
    Public Class ReportFunctions

        ''' <summary>
        ''' Stored in report_type; ReportSelections reads 0 as a contact report and any other value
        ''' as a company report.
        ''' </summary>
        Public Const REPORT_CONTACT As Integer = 0
        Public Const REPORT_COMPANY As Integer = 1

        Public Enum saveTypes
            Insert
            Update
        End Enum

        ''' <summary>
        ''' Returns the new rowid for an insert or the existing id for an update. An exception
        ''' before Commit leaves the report row unchanged, but a failure while saving lines comes
        ''' after this commit, so the row stays written.
        ''' </summary>
        Public Shared Function saveReport(ObjReport As IReport, type As saveTypes) As Integer
            Dim objReportId As Integer
            Using transation As SQLiteTransaction = Database.Connection.conn.BeginTransaction()
                Dim comsql As New SQLiteCommand(Database.Connection.conn)

                Dim objReportType As Integer

                ' In Visual Basic a string equals Nothing when it is empty too, so both a null and
                ' an empty name are rejected.
                If ObjReport.Name = Nothing Then
                    Throw New Exception("Report must have a name")
                End If

                ' An IReport of any other class keeps objReportType at 0 and is saved as a contact
                ' report.
                If TypeOf ObjReport Is ReportContact Then
                    objReportType = REPORT_CONTACT
                ElseIf TypeOf ObjReport Is ReportCompany Then
                    objReportType = REPORT_COMPANY
                End If

                If type = saveTypes.Insert Then
                    comsql.CommandText = "INSERT INTO melralin_reporting (report_name, report_type) VALUES (@report_name, @report_type)"
                Else
                    If ObjReport.Id = 0 Then
                        Throw New Exception("Report must be inserted first, does not yet exist in database")
                    End If

                    comsql.CommandText = "UPDATE melralin_reporting SET report_name = @report_name, report_type = @report_type" _
                        & " WHERE report_id=" & ObjReport.Id
                End If

                comsql.Parameters.Add("@report_name", Data.DbType.String).Value = ObjReport.Name
                comsql.Parameters.Add("@report_type", Data.DbType.Int32).Value = objReportType
                comsql.ExecuteNonQuery()

                objReportId = ObjReport.Id

                If type = saveTypes.Insert Then
                    ' Run on the same connection right after the insert, so it returns the id of
                    ' the row just added.
                    comsql.CommandText = "SELECT LAST_INSERT_ROWID()"
                    objReportId = CInt(comsql.ExecuteScalar())
                End If

                transation.Commit()
            End Using

            ' Saved outside the report transaction with the resolved id, so a newly inserted
            ' report gets its lines linked to the new rowid.
            LineFunctions.SaveLines(ObjReport.ReportLines, objReportId)

            Return objReportId
        End Function

        Public Shared Sub deleteReport(objReport As IReport)
            deleteReport(objReport.Id)
        End Sub

        Public Shared Sub deleteReport(reportId As Integer)
            ' Both statements reuse the single @report_id parameter, removing the report row and
            ' all of its lines in one call.
            Dim comsql As New SQLiteCommand("DELETE FROM melralin_reporting WHERE report_id=@report_id;" _
                                            & " DELETE FROM melralin_reporting_lines WHERE report_id=@report_id", Database.Connection.conn)

            comsql.Parameters.Add("@report_id", Data.DbType.Int32).Value = reportId
            comsql.ExecuteNonQuery()
        End Sub

        Public Shared Function generateSql(ObjReport As IReport, selectClause As String) As SQLiteCommand
            Dim comSql As New SQLiteCommand(Database.Connection.conn)
            Dim _sql As New System.Text.StringBuilder
            Dim objReportLines As LineCollection = ObjReport.ReportLines
            Dim counter As Integer = 0
            Dim lineCount As Integer = 0

            For Each objCountLine As LineBase In objReportLines
                If Not objCountLine.Operator = LineBase.Operators.NONE Then
                    lineCount += 1
                End If
            Next

            If selectClause = Nothing Then
                _sql.Append("SELECT * FROM " & ObjReport.ObjectsInternalTableName & " WHERE ")
            Else
                _sql.Append(selectClause)
            End If

            If lineCount = 0 Then
                ' A report with no lines that have an operator matches no rows rather than all rows.
                _sql.Append(" 0 = 1") ' always false
            Else
                For Each ObjLine As LineBase In objReportLines

                    If Not ObjLine.Operator = LineBase.Operators.NONE Then
                        _sql.Append(" ")
                        ' Both the column and the expression are lowercased, so comparisons and
                        ' LIKE ignore letter case.
                        _sql.Append("lower(" & ObjLine.FieldName & ")")

                        Select Case ObjLine.Operator
                            Case LineBase.Operators.EQUALS
                                _sql.Append(" = ")

                            Case LineBase.Operators.NOT_EQUALS
                                _sql.Append(" != ")

                            Case LineBase.Operators.NOT_EQUALS_2
                                _sql.Append(" <> ")

                            Case LineBase.Operators.GREATER_THEN
                                _sql.Append(" > ")

                            Case LineBase.Operators.GREATER_EQUALS_THEN
                                _sql.Append(" >= ")

                            Case LineBase.Operators.LESSER_THEN
                                _sql.Append(" < ")

                            Case LineBase.Operators.LESSER_EQUALS_THEN
                                _sql.Append(" <= ")

                            Case LineBase.Operators.LIKE
                                _sql.Append(" LIKE ")

                            Case LineBase.Operators.LIKE_NOT
                                _sql.Append(" NOT LIKE ")

                            Case LineBase.Operators.NULL
                                _sql.Append(" IS NULL ")

                            Case LineBase.Operators.NOT_NULL
                                _sql.Append(" IS NOT NULL ")

                        End Select

                        ' NULL and NOT_NULL take no value; every other operator needs expression1
                        ' set, because ToLower is called on it. Expression2 is not used here.
                        If Not (ObjLine.Operator = LineBase.Operators.NULL Or ObjLine.Operator = LineBase.Operators.NOT_NULL) Then
                            _sql.Append(" @field_" & counter & " ")
                            comSql.Parameters.Add("@field_" & counter, Data.DbType.String).Value = ObjLine.m_expression1.ToLower
                        End If

                        counter += 1

                        ' The counter is compared with the number of lines that have an operator, so
                        ' AND is left out only after the last such line.
                        If Not counter = lineCount Then
                            _sql.Append(" AND ")
                        End If

                    End If

                Next
            End If

            comSql.CommandText = _sql.ToString
            Return comSql

        End Function

        Public Shared Function existsReport(objReport As IReport) As Boolean
            Return existsReport(objReport.Id)
        End Function

        Public Shared Function existsReport(reportId As Integer) As Boolean
            Dim comsql As New SQLiteCommand("SELECT count(report_id) FROM melralin_reporting WHERE report_id=@report_id ", Database.Connection.conn)
            comsql.Parameters.Add("@report_id", Data.DbType.Int32).Value = reportId

            ' The count is 0 or more, so any stored row with this id makes the result True.
            Return Not CInt(comsql.ExecuteScalar()) = 0
        End Function

    End Class
End Namespace
