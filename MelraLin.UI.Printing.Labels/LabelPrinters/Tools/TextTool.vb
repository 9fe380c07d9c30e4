' Rewrites text line by line, where marker tokens inside a line ask for that line to be trimmed,
' upper-cased or lower-cased, and the markers themselves are removed from the output.
Imports System.Text

Namespace LabelPrinters.Tools

#Region "Text Tool"
	Public Class TextTool

		Private Const TRIM_ROW As String = "%TRIM_ROW%"
		Private Const UPPER_ROW As String = "%UPPER_ROW%"
		Private Const LOWER_ROW As String = "%LOWER_ROW%"

		Public Function Execute(ByVal str As String) As String
			Dim reader As New System.IO.StringReader(str)
			Dim sb As New StringBuilder
			Dim line As String
			Dim trim As Boolean

			Do
				line = reader.ReadLine

				If line Is Nothing Then
					Exit Do
				End If

				trim = False

				If line.Contains(TRIM_ROW) Then
					line = line.Replace(TRIM_ROW, String.Empty)
					trim = True
				End If

				If line.Contains(UPPER_ROW) Then
					line = line.Replace(UPPER_ROW, String.Empty)
					line = line.ToUpper
				End If

				' Lower-casing runs after upper-casing, so a line carrying both markers ends up
				' lower case.
				If line.Contains(LOWER_ROW) Then
					line = line.Replace(LOWER_ROW, String.Empty)
					line = line.ToLower
				End If

				' Trimming waits until all markers are removed, so spaces left around a removed
				' marker are also stripped.
				If trim Then
					line = line.Trim
				End If

				' AppendLine gives every line, the last included, a trailing newline; an empty
				' input gives an empty result.
				sb.AppendLine(line)

			Loop

			Return sb.ToString
		End Function

	End Class
#End Region

End Namespace
