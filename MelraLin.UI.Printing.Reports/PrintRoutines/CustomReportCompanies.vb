' Offers a custom company report as a print choice, with its text and icon taken from resources.
' Print does no layout itself: it hands the given companies to FrmCompanyReportDesigner, shown as
' a modal dialog, which handles the rest.
Imports MelraLin.Printing.Library
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Printing.Reports.Documents

Namespace PrintRoutines
Public Class CustomReportCompanies
    Implements Interfaces.IPrintCompanies

    Public ReadOnly Property Category As String Implements Interfaces.IPrintCompanies.Category
        Get
            Return My.Resources.LanguageRecourse.ReportCategory
        End Get
    End Property

    Public ReadOnly Property Description As String Implements Interfaces.IPrintCompanies.Description
        Get
            Return My.Resources.LanguageRecourse.CustomReportPrintDescription
        End Get
    End Property

    Public ReadOnly Property Image As System.Drawing.Image Implements Interfaces.IPrintCompanies.Image
        Get
            Return My.Resources.BitmapRecourse.page_white_text_width
        End Get
    End Property

    Public ReadOnly Property Name As String Implements Interfaces.IPrintCompanies.Name
        Get
            Return My.Resources.LanguageRecourse.CustomReportTitle
        End Get
    End Property

    Public ReadOnly Property ShowInDropDown As Boolean Implements Interfaces.IPrintCompanies.ShowInDropDown
        Get
            Return True
        End Get
    End Property

    Public Sub Print(ByVal ents As System.Collections.Generic.IEnumerable(Of Domain.Entities.Company)) Implements Interfaces.IPrintCompanies.Print
        ' When PrintingHelper reports no installed printer, the call returns without opening the
        ' form and without telling the user.
        If PrintingHelper.AnyPrinterInstalled Then
            ' Using disposes the form once ShowDialog returns, whatever the user chose in it.
            Using frm As New Forms.FrmCompanyReportDesigner
                ' The companies must be handed over before ShowDialog, because the form is modal
                ' and the call blocks until it closes.
                frm.Entities = ents
                frm.ShowDialog()
            End Using
        End If

    End Sub
End Class
End Namespace
