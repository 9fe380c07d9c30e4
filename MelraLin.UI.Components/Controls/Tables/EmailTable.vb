' Shows Email entities and marks the default one in bold. DefaultEmail must be set before the
' background load starts, because it is read both when the filler is created and again for each
' row.
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.UI.Common.Helpers
Imports XPTable.Models

Namespace Controls.Tables
    Public Class EmailTable
        Inherits EntityTable(Of Email)

        Private _defaultEmail As Email
        Public Property DefaultEmail As Email
            Get
                Return _defaultEmail
            End Get
            Set(ByVal value As Email)
                _defaultEmail = value
            End Set
        End Property

        Friend Overrides Sub LoadEntitiesInBackGround(ByVal percentPerEntityBase As Double, ByRef stopWatch As Stopwatch)
            Dim filler As New EmailTableFiller()
            filler.DefaultEmail = Me.DefaultEmail
            Dim loadedPercent As Double
            For Each entity As Email In Entities
                Dim entRow As New Row()
                entRow.Tag = entity
                For Each kv As KeyValuePair(Of EntityColumns, Column) In ColumnMap
                    filler.LoadCell(entity, entRow, kv.Key)
                Next
                ' The default is matched by Id, not by reference, so a separately loaded copy of
                ' the same email is still bolded; AndAlso keeps Id from being read when no default
                ' is set.
                If Not DefaultEmail Is Nothing AndAlso DefaultEmail.Id = entity.Id Then
                    Dim rowStyle As New RowStyle()
                    rowStyle.Font = New Font(DefaultFont, FontStyle.Bold)
                    entRow.RowStyle = rowStyle
                End If
                Me.TableModel.Rows.Add(entRow)
                loadedPercent = loadedPercent + percentPerEntityBase
                ' Progress follows the same rule as the other tables: a rounded total of 100 is
                ' not reported.
                If CInt(loadedPercent) <> 100 Then BackGroundWorkerLoader.ReportProgress(CInt(loadedPercent), stopWatch)
            Next
        End Sub
    End Class
End Namespace
