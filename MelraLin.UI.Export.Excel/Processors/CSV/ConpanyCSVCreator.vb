' Writes Company entities as CSV: header cells come from each field's localized Name and row cells
' from its Value, both passed through FormatData in the order of Fields.
Imports MelraLin.Domain.Entities
Imports System.Text
Namespace Processors.CSV
	Public Class ConpanyCSVCreator
		Inherits BaseCSVProcessor(Of Company)

		Protected Overrides Sub InsertHeader(sb As StringBuilder)
			Dim col As Integer = 1
			For Each field In Fields
				sb.Append(FormatData(field.Name()))
				col = col + 1
			Next
			sb.AppendLine()
		End Sub

		Protected Overrides Sub InsertRow(sb As StringBuilder, ent As Company)
			Dim col As Integer = 1
			For Each field In Fields
				sb.Append(FormatData(field.Value(ent)))
				col = col + 1
			Next
			sb.AppendLine()
		End Sub
	End Class
End Namespace
