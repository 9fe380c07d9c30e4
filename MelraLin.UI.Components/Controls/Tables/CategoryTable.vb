' Builds XPTable rows for Category entities during the load. Each entity becomes a row tagged with
' it, and CategoryTableFiller gives the row one cell per ColumnMap key. The row is then added to
' TableModel, and the rounded running percentage is reported, except when it rounds to exactly
' 100.
Imports XPTable.Models
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.BLL.Managers

Namespace Controls.Tables
''' <summary>
''' XPTable class to deal with Category entities.
''' </summary>
''' <remarks></remarks>
Public Class CategoryTable : Inherits EntityTable(Of Category)

    ''' <summary>
    ''' Load Category entities in background.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Overrides Sub LoadEntitiesInBackGround(ByVal percentPerEntityBase As Double, ByRef stopWatch As System.Diagnostics.Stopwatch)

        Dim rowFiller As New CategoryTableFiller
        Dim percentPerEntity As Double

        For Each ent As Category In Me.Entities

            Dim entRow As New Row
            entRow.Tag = ent

            For Each colmPair As KeyValuePair(Of EntityColumns, Column) In Me.ColumnMap

                ' add cells
                rowFiller.LoadCell(ent, entRow, colmPair.Key)

            Next

            Me.TableModel.Rows.Add(entRow)

            ' report progress
            percentPerEntity += percentPerEntityBase
            ' Example: a base of 50 over two categories reports only 50.
            If CInt(percentPerEntity) <> 100 Then BackGroundWorkerLoader.ReportProgress(CInt(percentPerEntity), stopWatch)

        Next

    End Sub


End Class

Public Class CategoryTableFiller : Implements ITableRowFiller(Of Category)

    ''' <summary>
    ''' Keys other than the image, name and id add no cell.
    ''' </summary>
    Public Sub LoadCell(ByVal ent As Category, ByRef entRow As Row, ByVal clnKey As EntityColumns) Implements ITableRowFiller(Of Category).LoadCell

        ' A Static local in an instance method lives once per filler instance, so one
        ' CategoryManager is created per load and reused for every row's bitmap.
        Static bllCategory As New CategoryManager

        ' load
        If clnKey = EntityColumns.General_Image Then
            ' row image
            entRow.Cells.Add(New Cell("", bllCategory.GetBitmap(ent)))

        ElseIf clnKey = EntityColumns.Category_Name Then
            ' name
            entRow.Cells.Add(New Cell(ent.Name))

        ElseIf clnKey = EntityColumns.Category_Id Then
            ' id
            entRow.Cells.Add(New Cell(ent.Id))

        End If

    End Sub
End Class
End Namespace
