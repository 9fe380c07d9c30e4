' Closes the generic FrmFields form over Contact so it exists as a non-generic class.
Imports MelraLin.UI.Export.Excel.Forms
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Components.Windows
Namespace Forms
	Public Class FrmFieldsContactNonVisual
		Inherits FrmFields(Of Contact)
	End Class
End Namespace
