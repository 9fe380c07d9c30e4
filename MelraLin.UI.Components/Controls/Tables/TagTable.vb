' Builds the tag table's rows on the background loader. Each Tag in Entities becomes one Row
' tagged with the entity, and TagTableFiller fills one cell per ColumnMap key. No row is
' highlighted, and progress is reported after each row.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common.Globalization
Imports MelraLin.UI.Common.TableFillers
Imports MelraLin.Domain.Enums
Imports XPTable.Models
Imports MelraLin.UI.Common
Imports System.Windows.Forms.ListView

Namespace Controls.Tables
Public Class TagTable
    Inherits EntityTable(Of Tag)

    Friend Overrides Sub LoadEntitiesInBackGround(percentPerEntityBase As Double, ByRef stopWatch As Stopwatch)
        Dim percent As Double
        Dim df As New TagTableFiller

        For Each entity As Tag In Entities

            Dim row As New Row
            row.Tag = entity

            For Each mapping In ColumnMap
                df.LoadCell(entity, row, mapping.Key)
            Next

            MyBase.TableModel.Rows.Add(row)

            'report progress
            percent += percentPerEntityBase
            ' A rounded value of exactly 100 is never reported here; with 2 tags at 50, only 50 is
            ' sent.
            If CInt(percent) <> 100 Then
                BackGroundWorkerLoader.ReportProgress(CInt(percent), stopWatch)
            End If
        Next
    End Sub
End Class
End Namespace
