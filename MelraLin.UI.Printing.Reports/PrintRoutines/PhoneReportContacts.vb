' Offers a landscape phone list of contacts as a report choice, with its texts and icon read from
' resources. Print fills a ContactReportDocument with the given contacts and five columns of phone
' and messaging data. It prints only after the user confirms the print dialog.
Namespace PrintRoutines
Public Class PhoneReportContacts
    Implements Interfaces.IPrintContacts

    Public ReadOnly Property Category As String Implements Interfaces.IPrintContacts.Category
        Get
            Return My.Resources.LanguageRecourse.ReportCategory
        End Get
    End Property

    Public ReadOnly Property Description As String Implements Interfaces.IPrintContacts.Description
        Get
            Return My.Resources.LanguageRecourse.PhonePrintDesription
        End Get
    End Property

    Public ReadOnly Property Image As System.Drawing.Image Implements Interfaces.IPrintContacts.Image
        Get
            Return My.Resources.BitmapRecourse.phone
        End Get
    End Property

    Public ReadOnly Property Name As String Implements Interfaces.IPrintContacts.Name
        Get
            Return My.Resources.LanguageRecourse.PhonePrintTitle
        End Get
    End Property

    Public ReadOnly Property ShowInDropDown As Boolean Implements Interfaces.IPrintContacts.ShowInDropDown
        Get
            Return True
        End Get
    End Property

    Public Sub Print(ByVal ents As System.Collections.Generic.IEnumerable(Of Domain.Entities.Contact)) Implements Interfaces.IPrintContacts.Print
        Dim doc As New UI.Printing.Reports.Documents.ContactReportDocument
        doc.Title = My.Resources.LanguageRecourse.PhonePrintHeaderTitle
        doc.Entities = ents
        doc.DefaultPageSettings.Landscape = True

        ' Widths 30, 20, 20, 35 and 35, plus one separating space per cell, make each row 145
        ' characters long.
        doc.Columns.Add(New Entities.ContactColumn(Entities.ContactColumn.ReportFields.FullName, 30))
        doc.Columns.Add(New Entities.ContactColumn(Entities.ContactColumn.ReportFields.Phone, 20))
        ' Mobile and IM take the places that Fax and Website hold in the company phone list.
        doc.Columns.Add(New Entities.ContactColumn(Entities.ContactColumn.ReportFields.Mobile, 20))
        doc.Columns.Add(New Entities.ContactColumn(Entities.ContactColumn.ReportFields.Email, 35))
        doc.Columns.Add(New Entities.ContactColumn(Entities.ContactColumn.ReportFields.IM, 35))

        Dim diag As New Windows.Forms.PrintDialog
        diag.UseEXDialog = True
        ' Page ranges are switched off, so every run prints from the first contact.
        diag.AllowSomePages = False
        diag.Document = doc
        ' Nothing is printed unless the dialog returns OK.
        If diag.ShowDialog = Windows.Forms.DialogResult.OK Then doc.Print()
    End Sub

End Class
End Namespace
