Imports System.Drawing.Printing
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.UI.Common.CountryInfo
Imports MelraLin.UI.Printing.Labels.LabelPrinters
Imports MelraLin.UI.Printing.Labels.LabelPrinters.Convertors

Namespace Forms
''' <summary>
''' Label designer for companies: the menus insert the %COM_…% variables, and each company fills one
''' label per copy, with country names in the language chosen on the form.
''' </summary>
Public Class FrmCompanyLabelDesigner
    Inherits FrmLabelDesigner

    ''' <summary>
    ''' Set this before printing: BeginPrint passes it to TextContent.ForEntities to build the
    ''' labels.
    ''' </summary>
    Public Property Entities As IEnumerable(Of Company)

    Public Sub New()
        MyBase.New()
        ' Each call turns column/variable pairs into a caption-to-variable dictionary through the
        ' contact designer's shared Variables helper and adds it to one toolbar menu: company
        ' fields here, then address fields under the COM_ADR prefix, then e-mail fields under
        ' COM_EML.
        AddEntityVariables(FrmContactLabelDesigner.Variables(EntityColumns.Company_Name, "%COM_NAME%", EntityColumns.Company_Branche, "%COM_BRANCHE%",
                                                             EntityColumns.Company_Phone, "%COM_PHONE%", EntityColumns.Company_Fax, "%COM_FAX%",
                                                             EntityColumns.Company_Website, "%COM_WEBSITE%"), Me.TlbColumnsEntityAdd)
        AddEntityVariables(FrmContactLabelDesigner.Variables(EntityColumns.Company_Address_Street, "%COM_ADR_STREET%", EntityColumns.Company_Address_Number, "%COM_ADR_NUMBER%",
                                                             EntityColumns.Company_Address_Postal, "%COM_ADR_POSTAL%", EntityColumns.Company_Address_City, "%COM_ADR_CITY%",
                                                             EntityColumns.Company_Address_Region, "%COM_ADR_REGION%", EntityColumns.Company_Address_Country, "%COM_ADR_COUNTRY%",
                                                             EntityColumns.Company_Address_Postoffice, "%COM_ADR_POSTOFFICE%", EntityColumns.Company_Address_AdditionalInfo, "%COM_ADR_ADDITIONALINFO%"), Me.TlbColumnsAddressAdd)
        AddEntityVariables(FrmContactLabelDesigner.Variables(EntityColumns.Company_Email_Address, "%COM_EML_ADDRESS%", EntityColumns.Company_Email_Description, "%COM_EML_DESCRIPTION%"), Me.TlbColumnsEmailAdd)
    End Sub

    Private Sub LabelDocument_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles LabelDocument.BeginPrint
        Dim conv As New CompanyToStringConvertor
        ' A new convertor is built for each print job, so it uses the language selected in
        ' CmbLanguage at that moment; languageDict turns the selected index into the language
        ' passed to CountryController.
        conv.CountryProvider = New CountryController(Me.languageDict(Me.CmbLanguage.SelectedIndex))
        ' The template text, the copy count and the convertor's ReplaceVariables as a delegate go
        ' to ForEntities, and the result becomes the document content before any page prints.
        Me.LabelDocument.Content = TextContent.ForEntities(Me.Entities, Me.NumberOfCopies, Me.LabelTemplate, AddressOf conv.ReplaceVariables)
    End Sub

End Class
End Namespace
