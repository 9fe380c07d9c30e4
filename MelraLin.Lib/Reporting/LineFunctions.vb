' Replaces a report's stored filter lines with the given collection by sending one batched command
' inside a transaction.
Imports System.Data.SQLite

Namespace Reporting
    Public Class LineFunctions
        ''' <summary>
        ''' Deletes first and then inserts every line, so saving twice never duplicates rows, and an
        ''' empty collection leaves the report with no lines. Nothing throws before any transaction
        ''' is opened.
        ''' </summary>
        Public Shared Sub SaveLines(objLines As LineCollection, reportId As Integer)
            If objLines Is Nothing Then
                Throw New NullReferenceException("objLines is nothing")
            End If

            Using transaction As SQLiteTransaction = Database.Connection.conn.BeginTransaction(), comsql As New SQLiteCommand
                Dim _sql As New System.Text.StringBuilder
                Dim _counter As Integer = 0

                ' removes all existing lines of report
                _sql.Append("DELETE FROM melralin_reporting_lines WHERE report_id=@report_id;" & vbCrLf)

                comsql.Parameters.Add("@report_id", Data.DbType.Int32).Value = reportId

                ' Each line gets its own parameter names suffixed with a running counter, since
                ' all inserts share one command; two lines produce @line_field_0 and
                ' @line_field_1.
                For Each objLine As LineBase In objLines
                    _sql.Append(String.Format("INSERT INTO melralin_reporting_lines (report_id,line_field,line_operator,line_expression1,line_expression2) " & _
                                " VALUES (@report_id_{0},@line_field_{0},@line_operator_{0},@line_expression1_{0},@line_expression2_{0});" & vbCrLf, _counter))

                    comsql.Parameters.Add("@report_id_" & _counter, Data.DbType.Int32).Value = reportId
                    comsql.Parameters.Add("@line_field_" & _counter, Data.DbType.Int32).Value = objLine.m_field
                    comsql.Parameters.Add("@line_operator_" & _counter, Data.DbType.Int32).Value = CInt(objLine.Operator)
                    comsql.Parameters.Add("@line_expression1_" & _counter, Data.DbType.String).Value = objLine.m_expression1
                    comsql.Parameters.Add("@line_expression2_" & _counter, Data.DbType.String).Value = objLine.m_expression2


                    _counter += 1
                Next

                comsql.CommandText = _sql.ToString
                comsql.Connection = Database.Connection.conn
                ' If execution throws, Commit is skipped and disposing the transaction rolls it
                ' back, so the old lines survive.
                comsql.ExecuteNonQuery()
                transaction.Commit()
            End Using

        End Sub

    End Class
End Namespace
