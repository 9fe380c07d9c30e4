' Builds the job table's rows on the background loader. Each Job in Entities becomes one Row
' tagged with the entity. JobTableFiller fills one cell per ColumnMap key. The job matching
' DefaultJob is shown in bold, and progress is reported after each row.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common.TableFillers
Imports XPTable.Models
Imports MelraLin.Domain.Enums
Imports MelraLin.UI.Common
Imports System.Drawing

Namespace Controls.Tables
Public Class JobTable
    Inherits EntityTable(Of Job)

#Region "Properties"

    Private _defaultJob As Job
    Public Property DefaultJob() As Job
        Get
            Return _defaultJob
        End Get
        Set(ByVal value As Job)
            _defaultJob = value
        End Set
    End Property


#End Region

    Friend Overrides Sub LoadEntitiesInBackGround(percentPerEntityBase As Double, ByRef stopWatch As Stopwatch)
        Dim percent As Double
        Dim df As New JobTableFiller

        For Each entity As Job In Entities

            Dim row As New Row
            row.Tag = entity

            For Each mapping In ColumnMap
                df.LoadCell(entity, row, mapping.Key)
            Next
            ' Job selection
            If DefaultJob Is Nothing = False AndAlso DefaultJob.Id = entity.Id Then
                Dim rowstyle As New RowStyle
                rowstyle.Font = New Font(System.Windows.Forms.Control.DefaultFont, FontStyle.Bold)
                row.RowStyle = rowstyle
            End If

            MyBase.TableModel.Rows.Add(row)
            'report progress
            percent += percentPerEntityBase
            ' With 4 jobs and a base of 25, progress 25, 50 and 75 is reported; the final 100 is
            ' not sent from here.
            If CInt(percent) <> 100 Then
                BackGroundWorkerLoader.ReportProgress(CInt(percent), stopWatch)
            End If
        Next
    End Sub
End Class
End Namespace
