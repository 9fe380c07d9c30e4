Imports XPTable.Models
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Extensions
Imports MelraLin.Domain.Query
Imports MelraLin.UI.Common.Helpers

Namespace Controls.Tables
''' <summary>
''' XPTable control for Column Entities.
''' </summary>
''' <remarks></remarks>
Public Class ColumnTable : Inherits EntityTable(Of EntityColumn)

#Region " Fields "

    ''' <summary>
    ''' The column whereby sorting.
    ''' </summary>
    ''' <remarks></remarks>
    Private _sortColumn As String

#End Region

    ''' <summary>
    ''' Load Column entities in background.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Overrides Sub LoadEntitiesInBackGround(ByVal percentPerEntityBase As Double, ByRef stopWatch As System.Diagnostics.Stopwatch)

        Dim rowFiller As New ColumnTableFiller
        Dim percentPerEntity As Double

        For Each ent As EntityColumn In Me.Entities

            Dim entRow As New Row
            entRow.Tag = ent

            ' One LoadCell call per mapped column, in map order; each call must add one cell to
            ' keep cells under their columns.
            For Each colmPair As KeyValuePair(Of EntityColumns, Column) In Me.ColumnMap

                ' add cells
                rowFiller.LoadCell(ent, entRow, colmPair.Key)

            Next

            Me.TableModel.Rows.Add(entRow)

            ' report progress
            percentPerEntity += percentPerEntityBase
            ' Values that round to 100 are not reported. For example, 3 entities at 33.33 each
            ' report 33 and 67, and then 100 is skipped.
            If CInt(percentPerEntity) <> 100 Then BackGroundWorkerLoader.ReportProgress(CInt(percentPerEntity), stopWatch)

        Next

    End Sub

End Class
End Namespace
