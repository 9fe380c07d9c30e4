' Turns one EntityColumn into table cells for a single column key. The general image key gets an
' icon; the other keys get the localized display text of its Field, its Id or its Width. Any other
' key adds no cell, so the row gets cells only for the keys handled here.
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Extensions
Imports MelraLin.Domain.Entities
Imports XPTable.Models
Imports MelraLin.Domain.Query
Imports MelraLin.UI.Common.Helpers

Namespace Controls.Tables
    Public Class ColumnTableFiller
        Implements ITableRowFiller(Of EntityColumn)

        ''' <summary>
        ''' loads one column-row into the table
        ''' </summary>
        Public Sub LoadCell(ByVal ent As EntityColumn, ByRef entRow As XPTable.Models.Row, ByVal clnKey As Domain.Enums.EntityColumns) Implements ITableRowFiller(Of EntityColumn).LoadCell
            If clnKey = Domain.Enums.EntityColumns.General_Image Then
                entRow.Cells.Add(New Cell(String.Empty, My.Resources.BitmapResources.textfield))
            ElseIf clnKey = Domain.Enums.EntityColumns.Column_Field Then
                entRow.Cells.Add(New Cell(EnumHelper.GetLocalizedEnumDisplayString(ent.Field)))
            ElseIf clnKey = Domain.Enums.EntityColumns.Column_Id Then
                ' Id is read through the EntityBase type rather than directly on EntityColumn.
                entRow.Cells.Add(New Cell(CType(ent, EntityBase).Id))
            ElseIf clnKey = Domain.Enums.EntityColumns.Column_Width Then
                entRow.Cells.Add(New Cell(ent.Width))
            End If
        End Sub
    End Class
End Namespace
