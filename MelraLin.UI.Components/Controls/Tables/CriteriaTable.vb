' Loads Critirea entities into the table in the background. Each entity gets one Row with its Tag
' set to the entity and one CriteriaTableFiller.LoadCell call per ColumnMap key. The row is then
' added and the running percentage is reported.
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports XPTable.Models
Imports MelraLin.Domain.Query

Namespace Controls.Tables
    Public Class CriteriaTable
        Inherits EntityTable(Of Critirea)

        ''' <summary>
        ''' Loads all given entities into the TableModel
        ''' </summary>
        Friend Overrides Sub LoadEntitiesInBackGround(ByVal percentPerEntityBase As Double, ByRef stopWatch As Stopwatch)
            Dim filler As New CriteriaTableFiller()
            Dim loadedPercent As Double
            For Each entity As Critirea In Entities
                Dim entRow As New Row()
                entRow.Tag = entity
                For Each kv As KeyValuePair(Of EntityColumns, Column) In ColumnMap
                    filler.LoadCell(entity, entRow, kv.Key)
                Next
                Me.TableModel.Rows.Add(entRow)
                loadedPercent = loadedPercent + percentPerEntityBase
                ' A rounded total of exactly 100 is skipped; for example, four entities at 25 each
                ' report 25, 50 and 75 only.
                If CInt(loadedPercent) <> 100 Then BackGroundWorkerLoader.ReportProgress(CInt(loadedPercent), stopWatch)
            Next
        End Sub
    End Class
End Namespace
