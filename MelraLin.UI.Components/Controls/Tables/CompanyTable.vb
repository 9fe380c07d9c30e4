' Builds the company grid on the background load path. Each Company becomes one Row tagged with
' that entity and gets one LoadCell call per ColumnMap entry, in map order. The row is then added
' to TableModel and progress is reported.
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports XPTable.Models

Namespace Controls.Tables
    Public Class CompanyTable
        Inherits EntityTable(Of Company)

        ''' <summary>
        ''' Loads all given entities into the TableModel
        ''' </summary>
        Friend Overrides Sub LoadEntitiesInBackGround(ByVal percentPerEntityBase As Double, ByRef stopWatch As Stopwatch)
            Dim filler As New CompanyTableFiller()
            Dim loadedPercent As Double
            For Each entity As Company In Entities
                Dim entRow As New Row()
                entRow.Tag = entity
                For Each kv As KeyValuePair(Of EntityColumns, Column) In ColumnMap
                    filler.LoadCell(entity, entRow, kv.Key)
                Next
                Me.TableModel.Rows.Add(entRow)
                loadedPercent = loadedPercent + percentPerEntityBase
                ' CInt rounds to the nearest integer, so with 3 entities at 33.33 each, the
                ' reports are 33 and 67; the third total of 99.99 rounds to 100 and is not
                ' reported here.
                If CInt(loadedPercent) <> 100 Then BackGroundWorkerLoader.ReportProgress(CInt(loadedPercent), stopWatch)
            Next
        End Sub
    End Class
End Namespace
