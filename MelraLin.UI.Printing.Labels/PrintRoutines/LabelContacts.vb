' Offers contact label printing as a print routine, with the same localized name, description,
' category and icon as the company routine, and opens the contact label designer for the contacts
' passed in.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Printing.Interfaces

Namespace PrintRoutines
	Public Class LabelContacts
		Implements IPrintContacts

		Public ReadOnly Property Name() As String Implements IPrintBase.Name
			Get
				Return My.Resources.LanguageRecourse.LabelPrintTitle
			End Get
		End Property

		Public ReadOnly Property Description() As String Implements IPrintBase.Description
			Get
				Return My.Resources.LanguageRecourse.LabelPrintDesription
			End Get
		End Property

		Public ReadOnly Property Category() As String Implements IPrintBase.Category
			Get
				Return My.Resources.LanguageRecourse.LabelCategory
			End Get
		End Property

		Public ReadOnly Property Image() As System.Drawing.Image Implements IPrintBase.Image
			Get
				Return My.Resources.BitmapRecourse.tab
			End Get
		End Property

		Public ReadOnly Property ShowInDropDown() As Boolean Implements IPrintBase.ShowInDropDown
			Get
				' Always true, so this routine is listed in the drop-down.
				Return True
			End Get
		End Property

		Public Sub Print(ByVal ents As IEnumerable(Of Contact)) Implements IPrintContacts.Print
			' No designer is shown unless at least one printer is installed.
			If PrintingHelper.AnyPrinterInstalled Then
				Dim frm As New Forms.FrmContactLabelDesigner
				' Entities must be set before ShowDialog so the contacts are there when the modal
				' designer opens.
				frm.Entities = ents
				frm.ShowDialog()
			End If
		End Sub
	End Class
End Namespace
