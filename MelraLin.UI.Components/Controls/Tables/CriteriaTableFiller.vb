' Renders a Critirea as table cells: an icon, the localized field and operator text, and all its
' values joined into one string. Keys other than the four handled here add no cell.
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Extensions
Imports MelraLin.Domain.Entities
Imports XPTable.Models
Imports MelraLin.Domain.Query
Imports MelraLin.UI.Common.Helpers

Namespace Controls.Tables
    Public Class CriteriaTableFiller
        Implements ITableRowFiller(Of Critirea)

        ''' <summary>
        ''' loads one criteria-row into the table
        ''' </summary>
        Public Sub LoadCell(ByVal ent As Critirea, ByRef entRow As XPTable.Models.Row, ByVal clnKey As Domain.Enums.EntityColumns) Implements ITableRowFiller(Of Critirea).LoadCell
            If clnKey = Domain.Enums.EntityColumns.General_Image Then
                entRow.Cells.Add(New Cell(String.Empty, My.Resources.BitmapResources.script_code_red)) 'Icon
            ElseIf clnKey = Domain.Enums.EntityColumns.Criteria_Field Then
                entRow.Cells.Add(New Cell(EntityHelper.GetLocalizedEntityString(ent.Field))) 'Criteria Field
            ElseIf clnKey = Domain.Enums.EntityColumns.Criteria_Operator Then
                entRow.Cells.Add(New Cell(EnumHelper.GetLocalizedEnumString(ent.Operator))) 'Criteria Operator
            ElseIf clnKey = Domain.Enums.EntityColumns.Criteria_Values Then
                ' Values are joined with "; " and get no trailing separator; for example, the
                ' values 5, Nothing and "x" give "5; ; x", and an empty value list gives an empty
                ' cell.
                Dim str As New System.Text.StringBuilder()
                For i As Integer = 0 To ent.GetValues.Count - 1
                    ' DateTime values show only the date part, in the current culture's short date
                    ' format; other values that are not Nothing use ToString.
                    If TypeOf (ent.GetValues(i)) Is DateTime Then
                        str.Append(CType(ent.GetValues(i), DateTime).ToShortDateString)
                    ElseIf Not ent.GetValues(i) Is Nothing Then
                        str.Append(ent.GetValues(i).ToString)
                    Else
                        str.Append(String.Empty)
                    End If
                    If i <> ent.GetValues.Count - 1 Then str.Append("; ")
                Next
                entRow.Cells.Add(New Cell(str.ToString)) 'Criteria Value
            End If
        End Sub
    End Class
End Namespace
