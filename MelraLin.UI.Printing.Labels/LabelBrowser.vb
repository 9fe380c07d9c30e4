' Gathers label sheet definitions from two XML resources embedded in the assembly and from any
' .xml files in a data folder, parsing each document with LabelReader. BrowseLabelSheet joins the
' two sources, built-in sheets first and disk sheets after, shows them in a browse dialog and
' returns the sheet the user picks.
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Printing.Labels.Forms
Imports MelraLin.Printing.Labels.Sheets
Imports MelraLin.Printing.Labels.IO
Imports System.IO
Imports System.Xml

Public Class LabelBrowser

	Const LABEL_FOLDER As String = "Label Templates"

	Private Function LoadLabelSheetsFromAssembly() As IEnumerable(Of LabelSheet)
		Dim reader As New LabelReader
		Dim labels As New List(Of LabelSheet)

		Dim doc As New XmlDocument
		doc.Load(Me.GetType().Assembly.GetManifestResourceStream("MelraLin.UI.Printing.Labels.Avery.xml"))
		labels.AddRange(reader.Load(doc))

		doc = New XmlDocument
		doc.Load(Me.GetType().Assembly.GetManifestResourceStream("MelraLin.UI.Printing.Labels.DECAdry.xml"))
		labels.AddRange(reader.Load(doc))

		Return labels
	End Function

	Private Function LoadLabelSheetsFromDisk() As IEnumerable(Of LabelSheet)
		Dim labels As New List(Of LabelSheet)
		Dim hasError As Boolean = False

		Dim dir As String = DirectoryHelper.GetDataDirectory(LABEL_FOLDER)

		' A missing folder is not an error; the method then returns an empty list.
		If Directory.Exists(dir) Then
			Dim info As New DirectoryInfo(dir)

			' The extension is lower-cased before comparing, so a file such as "Sheets.XML" is
			' also picked up.
			Dim files = From [file] In info.EnumerateFiles
						Select [file]
						Where [file].Extension.ToLower = ".xml"

			For Each [file] In files
				hasError = False
				Dim reader As New LabelReader
				Dim doc As New XmlDocument
				' With no resolver, the document does not fetch external DTDs or entities named in
				' a file's XML.
				doc.XmlResolver = Nothing
				' A file that is not well-formed XML is skipped and the loop moves on; only
				' XmlException is caught, so errors from opening the file or from reader.Load
				' still propagate.
				Try
					doc.Load([file].OpenRead)
				Catch ex As XmlException
					hasError = True
				End Try

				If Not hasError Then
					labels.AddRange(reader.Load(doc))
				End If
			Next
		End If

		Return labels
	End Function

	Public Function BrowseLabelSheet() As LabelSheet
		Dim labels As IEnumerable(Of LabelSheet) = New List(Of LabelSheet)()
		labels = labels.Concat(LoadLabelSheetsFromAssembly)
		labels = labels.Concat(LoadLabelSheetsFromDisk)

		Dim frm As New FrmLabelBrowse(labels)
		frm.ShowDialog()

		' Returns Nothing when the dialog is cancelled or nothing is selected; otherwise the sheet
		' is read back from the selected item's Tag.
		If frm.DialogResult = DialogResult.OK AndAlso frm.SelectedItem IsNot Nothing Then
			Return CType(frm.SelectedItem.Tag, LabelSheet)
		Else
			Return Nothing
		End If
	End Function

End Class
