Imports System.Drawing.Printing
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.UI.Common.CountryInfo
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Printing.Labels.LabelPrinters
Imports MelraLin.UI.Printing.Labels.LabelPrinters.Convertors

Namespace Forms
''' <summary>
''' Label designer for contacts: the menus insert the %CON_…% variables, and each contact fills one
''' label per copy, with country names in the language chosen on the form.
''' </summary>
Public Class FrmContactLabelDesigner
    Inherits FrmLabelDesigner

    ''' <summary>
    ''' Set this before printing: BeginPrint passes it to TextContent.ForEntities to build the
    ''' labels.
    ''' </summary>
    Public Property Entities As IEnumerable(Of Contact)

    Public Sub New()
        MyBase.New()
        ' The entity menu holds the contact's own fields plus its default job (CON_JOB) and that
        ' job's company (CON_JOB_COM). Each variable must match a convertor pattern exactly; for
        ' example, "%CON_JOB_COM_NAME%" is filled by the company convertor called with prefix
        ' CON_JOB_COM.
        AddEntityVariables(Variables(EntityColumns.Contact_FullName, "%CON_FULLNAME%", EntityColumns.Contact_Title, "%CON_TITLE%",
                                     EntityColumns.Contact_Firstname, "%CON_FIRSTNAME%", EntityColumns.Contact_Middlename, "%CON_MIDDLENAME%",
                                     EntityColumns.Contact_Lastname, "%CON_LASTNAME%", EntityColumns.Contact_Initials, "%CON_INITIALS%",
                                     EntityColumns.Contact_BirthDate, "%CON_BIRTHDATE%", EntityColumns.Contact_Age, "%CON_AGE%",
                                     EntityColumns.Contact_Anniversary, "%CON_ANNIVERSARY%", EntityColumns.Contact_BirthPlace, "%CON_BIRTHPLACE%",
                                     EntityColumns.Contact_BirthCountry, "%CON_BIRTHCOUNTRY%", EntityColumns.Contact_NIN, "%CON_NIN%",
                                     EntityColumns.Contact_BankAccount, "%CON_BANKACCOUNT%", EntityColumns.Contact_Phone, "%CON_PHONE%",
                                     EntityColumns.Contact_Mobile, "%CON_MOBILE%", EntityColumns.Contact_Website, "%CON_WEBSITE%",
                                     EntityColumns.Contact_IM, "%CON_IM%",
                                     EntityColumns.Contact_Job_Title, "%CON_JOB_TITLE%", EntityColumns.Contact_Job_Department, "%CON_JOB_DEPARTMENT%",
                                     EntityColumns.Contact_Job_Description, "%CON_JOB_DESCRIPTION%", EntityColumns.Contact_Job_Phone, "%CON_JOB_PHONE%",
                                     EntityColumns.Contact_Job_Mobile, "%CON_JOB_MOBILE%",
                                     EntityColumns.Contact_Company_Name, "%CON_JOB_COM_NAME%", EntityColumns.Contact_Company_Branche, "%CON_JOB_COM_BRANCHE%",
                                     EntityColumns.Contact_Company_Phone, "%CON_JOB_COM_PHONE%", EntityColumns.Contact_Company_Fax, "%CON_JOB_COM_FAX%",
                                     EntityColumns.Contact_Company_Website, "%CON_JOB_COM_WEBSITE%"), Me.TlbColumnsEntityAdd)
        ' The address menu serves two addresses. The Contact_Job_Address columns insert
        ' CON_JOB_COM_ADR variables, which the convertor fills from the default address of the
        ' job's company.
        AddEntityVariables(Variables(EntityColumns.Contact_Address_Street, "%CON_ADR_STREET%", EntityColumns.Contact_Address_Number, "%CON_ADR_NUMBER%",
                                     EntityColumns.Contact_Address_Postal, "%CON_ADR_POSTAL%", EntityColumns.Contact_Address_City, "%CON_ADR_CITY%",
                                     EntityColumns.Contact_Address_Region, "%CON_ADR_REGION%", EntityColumns.Contact_Address_Country, "%CON_ADR_COUNTRY%",
                                     EntityColumns.Contact_Address_Postoffice, "%CON_ADR_POSTOFFICE%", EntityColumns.Contact_Address_AdditionalInfo, "%CON_ADR_ADDITIONALINFO%",
                                     EntityColumns.Contact_Job_Address_Street, "%CON_JOB_COM_ADR_STREET%", EntityColumns.Contact_Job_Address_Number, "%CON_JOB_COM_ADR_NUMBER%",
                                     EntityColumns.Contact_Job_Address_Postal, "%CON_JOB_COM_ADR_POSTAL%", EntityColumns.Contact_Job_Address_City, "%CON_JOB_COM_ADR_CITY%",
                                     EntityColumns.Contact_Job_Address_Region, "%CON_JOB_COM_ADR_REGION%", EntityColumns.Contact_Job_Address_Country, "%CON_JOB_COM_ADR_COUNTRY%",
                                     EntityColumns.Contact_Job_Address_Postoffice, "%CON_JOB_COM_ADR_POSTOFFICE%", EntityColumns.Contact_Job_Address_AdditionalInfo, "%CON_JOB_COM_ADR_ADDITIONALINFO%"), Me.TlbColumnsAddressAdd)
        ' The e-mail menu covers three sources: the contact (CON_EML), its default job
        ' (CON_JOB_EML) and that job's company (CON_JOB_COM_EML).
        AddEntityVariables(Variables(EntityColumns.Contact_Email_Address, "%CON_EML_ADDRESS%", EntityColumns.Contact_Email_Description, "%CON_EML_DESCRIPTION%",
                                     EntityColumns.Contact_Job_Email_Address, "%CON_JOB_EML_ADDRESS%", EntityColumns.Contact_Job_Email_Description, "%CON_JOB_EML_DESCRIPTION%",
                                     EntityColumns.Contact_Company_Email_Address, "%CON_JOB_COM_EML_ADDRESS%", EntityColumns.Contact_Company_Email_Description, "%CON_JOB_COM_EML_DESCRIPTION%"), Me.TlbColumnsEmailAdd)
    End Sub

    ''' <summary>
    ''' Pairs of a column (its localized name is the menu caption) and the variable it inserts.
    ''' </summary>
    Friend Shared Function Variables(ByVal ParamArray pairs As Object()) As Dictionary(Of String, String)
        ' Keys are the localized captions shown in the menu, and values are the variable text that
        ' gets inserted.
        Dim vars As New Dictionary(Of String, String)
        ' Steps two at a time: pairs(i) must be an EntityColumns value and pairs(i + 1) its
        ' variable. Four arguments give i = 0 and 2. With an odd count, the last pairs(i + 1) is
        ' out of range and throws, and a non-EntityColumns first item makes DirectCast throw.
        For i As Integer = 0 To pairs.Length - 1 Step 2
            ' Dictionary.Add throws on a duplicate key, so two columns with the same localized
            ' caption cannot share one call.
            vars.Add(EnumHelper.GetLocalizedEnumDisplayString(DirectCast(pairs(i), EntityColumns)), CStr(pairs(i + 1)))
        Next
        Return vars
    End Function

    Private Sub LabelDocument_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles LabelDocument.BeginPrint
        Dim conv As New ContactToStringConvertor
        ' CountryProvider must be set before ReplaceVariables runs. The convertor calls it
        ' directly for country names and passes it on to its nested convertors.
        conv.CountryProvider = New CountryController(Me.languageDict(Me.CmbLanguage.SelectedIndex))
        ' AddressOf binds the ReplaceVariables overload that matches the delegate type ForEntities
        ' expects.
        Me.LabelDocument.Content = TextContent.ForEntities(Me.Entities, Me.NumberOfCopies, Me.LabelTemplate, AddressOf conv.ReplaceVariables)
    End Sub

End Class
End Namespace
