' Describes a saved report of filter lines: its identity and name, the table expression it
' filters, persistence calls, and building a filtered SQLite command.
Imports System.Data.SQLite

Namespace Reporting

    Public Interface IReport
        Property Id As Integer
        Property Name As String
        Property ReportLines As LineCollection
        ReadOnly Property ObjectsInternalTableName As String

        Function SaveReport() As Integer
        Sub Delete()
        Function Exists() As Boolean
        Function Refresh() As IReport

        Function getSqlCommand(selectString As String) As SQLiteCommand

    End Interface

End Namespace
