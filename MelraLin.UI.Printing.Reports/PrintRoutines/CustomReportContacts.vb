' Offers a custom contact report as a print choice, with its text and icon taken from resources.
' Print passes the given contacts to FrmContactReportDesigner and shows that form modally. All
' choices about columns and printing happen inside the form.
Imports MelraLin.Printing.Library
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Printing.Reports.Documents

Namespace PrintRoutines
Public Class CustomReportContacts
    Implements Interfaces.IPrintContacts

    Public ReadOnly Property Category As String Implements Interfaces.IPrintContacts.Category
        Get
            Return My.Resources.LanguageRecourse.ReportCategory
        End Get
    End Property

    Public ReadOnly Property Description As String Implements Interfaces.IPrintContacts.Description
        Get
            Return My.Resources.LanguageRecourse.CustomReportPrintDescription
        End Get
    End Property

    Public ReadOnly Property Image As System.Drawing.Image Implements Interfaces.IPrintContacts.Image
        Get
            Return My.Resources.BitmapRecourse.page_white_text_width
        End Get
    End Property

    Public ReadOnly Property Name As String Implements Interfaces.IPrintContacts.Name
        Get
            Return My.Resources.LanguageRecourse.CustomReportTitle
        End Get
    End Property

    Public ReadOnly Property ShowInDropDown As Boolean Implements Interfaces.IPrintContacts.ShowInDropDown
        Get
            Return True
        End Get
    End Property

    Public Sub Print(ByVal ents As System.Collections.Generic.IEnumerable(Of Domain.Entities.Contact)) Implements Interfaces.IPrintContacts.Print
        ' With no printer installed, Print silently does nothing and the designer is never shown.
        If PrintingHelper.AnyPrinterInstalled Then
            ' The form is disposed as soon as the modal dialog closes.
            Using frm As New Forms.FrmContactReportDesigner
                ' Entities are set first, so the designer already has the contacts when it opens.
                frm.Entities = ents
                frm.ShowDialog()
            End Using
        End If
    End Sub
End Class
End Namespace
