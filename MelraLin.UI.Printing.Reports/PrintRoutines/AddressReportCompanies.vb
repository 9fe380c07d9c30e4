' Offers a landscape address list of companies as a report choice, with its title, description,
' category and icon taken from resources. Print fills a CompanyReportDocument with the given
' companies and seven address columns. It prints the document only when the user confirms the
' standard print dialog.
Namespace PrintRoutines
Public Class AddressReportCompanies
    Implements Interfaces.IPrintCompanies


    Public ReadOnly Property Name As String Implements Interfaces.IPrintCompanies.Name
        Get
            Return My.Resources.LanguageRecourse.AddressPrintTitle
        End Get
    End Property

    Public ReadOnly Property Description As String Implements Interfaces.IPrintCompanies.Description
        Get
            Return My.Resources.LanguageRecourse.AddressPrinttDescription
        End Get
    End Property

    Public ReadOnly Property Category As String Implements Interfaces.IPrintCompanies.Category
        Get
            Return My.Resources.LanguageRecourse.ReportCategory
        End Get
    End Property

    Public ReadOnly Property Image As System.Drawing.Image Implements Interfaces.IPrintCompanies.Image
        Get
            Return My.Resources.BitmapRecourse.house
        End Get
    End Property

    Public ReadOnly Property ShowInDropDown As Boolean Implements Interfaces.IPrintCompanies.ShowInDropDown
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' If the dialog is cancelled, nothing is printed and the document is simply dropped.
    ''' </summary>
    Public Sub Print(ByVal ents As System.Collections.Generic.IEnumerable(Of Domain.Entities.Company)) Implements Interfaces.IPrintCompanies.Print

        Dim doc As New UI.Printing.Reports.Documents.CompanyReportDocument
        doc.Title = My.Resources.LanguageRecourse.AddressPrintHeaderTitle
        doc.Entities = ents
        doc.DefaultPageSettings.Landscape = True

        ' Columns print left to right in the order they are added. Each width is a character
        ' count, and every cell adds one space after it.
        doc.Columns.Add(New Entities.CompanyColumn(Entities.CompanyColumn.ReportFields.CompanyName, 30))
        doc.Columns.Add(New Entities.CompanyColumn(Entities.CompanyColumn.ReportFields.Street, 25))
        ' No width is given here, so the Number column takes whatever default the CompanyColumn
        ' constructor sets.
        doc.Columns.Add(New Entities.CompanyColumn(Entities.CompanyColumn.ReportFields.Number))
        doc.Columns.Add(New Entities.CompanyColumn(Entities.CompanyColumn.ReportFields.Postal, 12))
        doc.Columns.Add(New Entities.CompanyColumn(Entities.CompanyColumn.ReportFields.City, 25))
        doc.Columns.Add(New Entities.CompanyColumn(Entities.CompanyColumn.ReportFields.Region, 23))
        ' Country prints the name looked up from the default address's code, and is blank for a
        ' company with no default address.
        doc.Columns.Add(New Entities.CompanyColumn(Entities.CompanyColumn.ReportFields.Country, 20))

        Dim diag As New Windows.Forms.PrintDialog
        diag.UseEXDialog = True
        ' No page range is offered, because the document always prints from the first company
        ' onward.
        diag.AllowSomePages = False
        diag.Document = doc
        If diag.ShowDialog = Windows.Forms.DialogResult.OK Then doc.Print()

    End Sub

End Class
End Namespace
