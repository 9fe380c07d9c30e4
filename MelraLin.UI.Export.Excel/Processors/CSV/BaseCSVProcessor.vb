' Builds a delimited text export of entities in memory and writes it to Path in one step. Export
' calls the subclass's InsertHeader once when ShowHeader is set, then InsertRow once per entity.
' Both append values through FormatData, which quotes a value when needed and always appends
' Delimiter after it.
Imports MelraLin.Domain.Entities
Imports System.ComponentModel
Imports System.Text

Namespace Processors.CSV
	Public MustInherit Class BaseCSVProcessor(Of T As EntityBase)
		Public Event ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)
		Public Property Path As String
		Public Property Delimiter As String = ";"
		Public Property ShowHeader As Boolean = True
		Public Property Fields As IEnumerable(Of ExportField(Of T))

		Protected MustOverride Sub InsertHeader(ByVal sb As StringBuilder)
		Protected MustOverride Sub InsertRow(ByVal sb As StringBuilder, ByVal ent As T)

		Public Sub Export(ByVal ents As IEnumerable(Of T))
			Dim sb As New StringBuilder
			If ShowHeader Then
				InsertHeader(sb)
			End If
			For Each ent In ents
				InsertRow(sb, ent)
			Next
			' False overwrites any existing file at Path. A write error reaches the caller.
			Dim sw As New System.IO.StreamWriter(Path, False)
			sw.Write(sb.ToString)
			sw.Close()
		End Sub

		Public Function BrowsePath() As String
			Dim sd As New SaveFileDialog
			sd.AddExtension = True
			sd.CheckPathExists = True
			sd.Filter = "*.CSV|*.CSV"
			sd.ShowDialog()
			Return sd.FileName.Trim
		End Function

		Protected Function FormatData(ByVal str As String) As String
			Dim value As String = str
			' Quoting applies when the value holds the delimiter, a quote or a line break, and
			' inner quotes are doubled, so a"b becomes "a""b".
			If value IsNot Nothing AndAlso ((Not String.IsNullOrEmpty(Delimiter) AndAlso value.Contains(Delimiter)) OrElse value.Contains("""") OrElse value.Contains(vbCr) OrElse value.Contains(vbLf)) Then
				value = """" & value.Replace("""", """""") & """"
			End If
			' Every value, including the last one in a row, is followed by the delimiter; Nothing
			' yields the delimiter alone.
			Return value & Delimiter
		End Function
	End Class
End Namespace
