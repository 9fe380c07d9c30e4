' Offers a landscape phone list of companies as a report choice, with its title, description,
' category and icon taken from resources. Print fills a CompanyReportDocument with the given
' companies and five contact columns. It prints only if the user confirms the print dialog.
Namespace PrintRoutines
Public Class PhoneReportCompanies
    Implements Interfaces.IPrintCompanies

    Public ReadOnly Property Category As String Implements Interfaces.IPrintCompanies.Category
        Get
            Return My.Resources.LanguageRecourse.ReportCategory
        End Get
    End Property

    Public ReadOnly Property Description As String Implements Interfaces.IPrintCompanies.Description
        Get
            Return My.Resources.LanguageRecourse.PhonePrintDesription
        End Get
    End Property

    Public ReadOnly Property Image As System.Drawing.Image Implements Interfaces.IPrintCompanies.Image
        Get
            Return My.Resources.BitmapRecourse.phone
        End Get
    End Property

    Public ReadOnly Property Name As String Implements Interfaces.IPrintCompanies.Name
        Get
            Return My.Resources.LanguageRecourse.PhonePrintTitle
        End Get
    End Property

    Public ReadOnly Property ShowInDropDown As Boolean Implements Interfaces.IPrintCompanies.ShowInDropDown
        Get
            Return True
        End Get
    End Property

    Public Sub Print(ByVal ents As System.Collections.Generic.IEnumerable(Of Domain.Entities.Company)) Implements Interfaces.IPrintCompanies.Print
        Dim doc As New UI.Printing.Reports.Documents.CompanyReportDocument
        doc.Title = My.Resources.LanguageRecourse.PhonePrintHeaderTitle
        doc.Entities = ents
        doc.DefaultPageSettings.Landscape = True

        ' Widths 30, 17, 17, 40 and 35, plus one space after each cell, give rows of 144
        ' characters.
        doc.Columns.Add(New Entities.CompanyColumn(Entities.CompanyColumn.ReportFields.CompanyName, 30))
        doc.Columns.Add(New Entities.CompanyColumn(Entities.CompanyColumn.ReportFields.Phone, 17))
        doc.Columns.Add(New Entities.CompanyColumn(Entities.CompanyColumn.ReportFields.Fax, 17))
        ' Email comes from the company's default email entry and is blank when there is none.
        doc.Columns.Add(New Entities.CompanyColumn(Entities.CompanyColumn.ReportFields.Email, 40))
        doc.Columns.Add(New Entities.CompanyColumn(Entities.CompanyColumn.ReportFields.Website, 35))

        Dim diag As New Windows.Forms.PrintDialog
        diag.UseEXDialog = True
        ' No page range is offered; printing always begins with the first company.
        diag.AllowSomePages = False
        diag.Document = doc
        ' Cancelling the dialog discards the document without printing.
        If diag.ShowDialog = Windows.Forms.DialogResult.OK Then doc.Print()

    End Sub

End Class
End Namespace
