' Turns one contact into the text of one report cell by choosing, from the column's Field, which
' contact value to return as a string. Values are read from the contact itself or by walking a
' chain: its default email, its default address, its default job, and from that job to its company
' and the company's default address and email. Every link in a chain is checked for Nothing, so a
' contact without that record yields Nothing instead of throwing. Country fields come in pairs:
' one returns the stored value as is, the other passes it through GetCountryByCode.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Printing.Reports.Entities
Imports MelraLin.UI.Common.CountryInfo.Helpers.CountryHelper

Namespace Documents
    Public Class ContactReportDocument
        Inherits ReportDocument(Of Contact, ContactColumn)

        ''' <summary>
        ''' Only f.Field decides the result; the contact is read but never changed. Nothing is a
        ''' normal result here: it comes back for unset dates, missing default records, and any
        ''' field value without its own case.
        ''' </summary>
        Protected Overrides Function GetValueString(ByVal f As ContactColumn, ByVal ent As Contact) As String

            ' Each Case stands alone and repeats its own Nothing checks, so a new field can be
            ' added or removed without touching the others.
            Select Case f.Field
                Case ContactColumn.ReportFields.FullName
                    Return ent.FullName
                Case ContactColumn.ReportFields.FullNameInitials
                    Return ent.FullNameInitials
                Case ContactColumn.ReportFields.FirstName
                    Return ent.Firstname
                Case ContactColumn.ReportFields.MiddleName
                    Return ent.Middlename
                Case ContactColumn.ReportFields.LastName
                    Return ent.Lastname
                Case ContactColumn.ReportFields.Initials
                    Return ent.GetInitials
                Case ContactColumn.ReportFields.Title
                    Return ent.Title
                Case ContactColumn.ReportFields.Age
                    Return ent.Age
                Case ContactColumn.ReportFields.Birthday
                    ' BirthDate is a Date, and comparing it with Nothing compares it with
                    ' Date.MinValue, so an unset birthday gives Nothing instead of text such as
                    ' 1/1/0001. Any other date is formatted with ToShortDateString, which follows
                    ' the current culture.
                    If ent.BirthDate <> Nothing Then Return ent.BirthDate.ToShortDateString
                    Return Nothing
                Case ContactColumn.ReportFields.Anniversary
                    ' Same rule as the birthday: the default Date value counts as no anniversary
                    ' and returns Nothing.
                    If ent.Anniversary <> Nothing Then Return ent.Anniversary.ToShortDateString
                    Return Nothing
                Case ContactColumn.ReportFields.BirthCountry
                    ' BirthCountry holds a code; this case shows the result of GetCountryByCode,
                    ' while the _ISO2 case below returns the stored code unchanged.
                    Return GetCountryByCode(ent.BirthCountry)
                Case ContactColumn.ReportFields.BirthCountry_ISO2
                    Return ent.BirthCountry
                Case ContactColumn.ReportFields.BirthPlace
                    Return ent.BirthPlace
                Case ContactColumn.ReportFields.BankAccount
                    Return ent.BankAccount
                Case ContactColumn.ReportFields.NIN
                    Return ent.NIN
                Case ContactColumn.ReportFields.Gender
                    ' Gender is not converted with ToString; it goes through
                    ' EnumHelper.GetLocalizedEnumString.
                    Return MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(ent.Gender)
                Case ContactColumn.ReportFields.Nationality
                    Return GetCountryByCode(ent.Nationality)
                Case ContactColumn.ReportFields.Nationality_ISO2
                    Return ent.Nationality
                Case ContactColumn.ReportFields.Phone
                    Return ent.Phone
                Case ContactColumn.ReportFields.Mobile
                    Return ent.Mobile
                Case ContactColumn.ReportFields.Website
                    Return ent.Website
                Case ContactColumn.ReportFields.Email
                    ' Only the default email is used, and only its Email text. A contact with no
                    ' default email gives Nothing.
                    If ent.DefaultEmail IsNot Nothing Then Return ent.DefaultEmail.Email
                    Return Nothing
                Case ContactColumn.ReportFields.Fax
                    Return ent.Fax
                Case ContactColumn.ReportFields.IM
                    Return ent.IM
                Case ContactColumn.ReportFields.Number
                    ' All address fields below read the default address only, and each case checks
                    ' it for Nothing again because cases do not share state.
                    If ent.DefaultAddress IsNot Nothing Then Return ent.DefaultAddress.Number
                    Return Nothing
                Case ContactColumn.ReportFields.Street
                    If ent.DefaultAddress IsNot Nothing Then Return ent.DefaultAddress.Street
                    Return Nothing
                Case ContactColumn.ReportFields.Postal
                    If ent.DefaultAddress IsNot Nothing Then Return ent.DefaultAddress.Postal
                    Return Nothing
                Case ContactColumn.ReportFields.City
                    If ent.DefaultAddress IsNot Nothing Then Return ent.DefaultAddress.City
                    Return Nothing
                Case ContactColumn.ReportFields.Region
                    If ent.DefaultAddress IsNot Nothing Then Return ent.DefaultAddress.Region
                    Return Nothing
                Case ContactColumn.ReportFields.Country
                    ' The country name comes from looking up the address's stored code;
                    ' Country_ISO2 below returns that code raw.
                    If ent.DefaultAddress IsNot Nothing Then Return GetCountryByCode(ent.DefaultAddress.Country)
                    Return Nothing
                Case ContactColumn.ReportFields.Country_ISO2
                    If ent.DefaultAddress IsNot Nothing Then Return ent.DefaultAddress.Country
                    Return Nothing
                Case ContactColumn.ReportFields.PostOffice
                    If ent.DefaultAddress IsNot Nothing Then Return ent.DefaultAddress.PostOffice
                    Return Nothing
                Case ContactColumn.ReportFields.AdditionalInfo
                    If ent.DefaultAddress IsNot Nothing Then Return ent.DefaultAddress.AdditionalInfo
                    Return Nothing
                Case ContactColumn.ReportFields.Job_Title
                    ' Job fields need a default job; a contact without one gets Nothing for every
                    ' Job_ and Company_ field.
                    If ent.DefaultJob IsNot Nothing Then Return ent.DefaultJob.Title
                    Return Nothing
                Case ContactColumn.ReportFields.Job_Description
                    If ent.DefaultJob IsNot Nothing Then Return ent.DefaultJob.Description
                    Return Nothing
                Case ContactColumn.ReportFields.Job_Department
                    If ent.DefaultJob IsNot Nothing Then Return ent.DefaultJob.Department
                    Return Nothing
                Case ContactColumn.ReportFields.Job_Phone
                    If ent.DefaultJob IsNot Nothing Then Return ent.DefaultJob.Phone
                    Return Nothing
                Case ContactColumn.ReportFields.Job_Mobile
                    If ent.DefaultJob IsNot Nothing Then Return ent.DefaultJob.Mobile
                    Return Nothing
                Case ContactColumn.ReportFields.Job_Email
                    ' AndAlso stops at the first missing link, so Email is never read from a
                    ' Nothing job. Example: a contact whose job has no email gives Nothing here,
                    ' while Job_Title still returns the title.
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Email IsNot Nothing Then Return ent.DefaultJob.Email.Email
                    Return Nothing
                Case ContactColumn.ReportFields.Company_Name
                    ' Company fields need two links, the default job and its Company. A job with
                    ' no company yields Nothing for every Company_ field.
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing Then Return ent.DefaultJob.Company.Name
                    Return Nothing
                Case ContactColumn.ReportFields.Company_Brache
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing Then Return ent.DefaultJob.Company.Branche
                    Return Nothing
                Case ContactColumn.ReportFields.Company_Description
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing Then Return ent.DefaultJob.Company.Description
                    Return Nothing
                Case ContactColumn.ReportFields.Company_Phone
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing Then Return ent.DefaultJob.Company.Phone
                    Return Nothing
                Case ContactColumn.ReportFields.Company_Email
                    ' Three links are checked before the company's default email is read.
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing AndAlso ent.DefaultJob.Company.DefaultEmail IsNot Nothing Then Return ent.DefaultJob.Company.DefaultEmail.Email
                    Return Nothing
                Case ContactColumn.ReportFields.Company_Fax
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing Then Return ent.DefaultJob.Company.Fax
                    Return Nothing
                Case ContactColumn.ReportFields.Company_Website
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing Then Return ent.DefaultJob.Company.Website
                    Return Nothing
                Case ContactColumn.ReportFields.Company_Street
                    ' Company address fields need job, company and the company's default address.
                    ' Example: a company with no default address gives Nothing for Street through
                    ' AdditionalInfo, while Company_Name still returns the name.
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing AndAlso ent.DefaultJob.Company.DefaultAddress IsNot Nothing Then Return ent.DefaultJob.Company.DefaultAddress.Street
                    Return Nothing
                Case ContactColumn.ReportFields.Company_Number
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing AndAlso ent.DefaultJob.Company.DefaultAddress IsNot Nothing Then Return ent.DefaultJob.Company.DefaultAddress.Number
                    Return Nothing
                Case ContactColumn.ReportFields.Company_Postal
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing AndAlso ent.DefaultJob.Company.DefaultAddress IsNot Nothing Then Return ent.DefaultJob.Company.DefaultAddress.Postal
                    Return Nothing
                Case ContactColumn.ReportFields.Company_City
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing AndAlso ent.DefaultJob.Company.DefaultAddress IsNot Nothing Then Return ent.DefaultJob.Company.DefaultAddress.City
                    Return Nothing
                Case ContactColumn.ReportFields.Company_Region
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing AndAlso ent.DefaultJob.Company.DefaultAddress IsNot Nothing Then Return ent.DefaultJob.Company.DefaultAddress.Region
                    Return Nothing
                Case ContactColumn.ReportFields.Company_Country
                    ' Same pairing as for the contact's own address: this case looks up the code,
                    ' while Company_Country_ISO2 returns it raw.
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing AndAlso ent.DefaultJob.Company.DefaultAddress IsNot Nothing Then Return GetCountryByCode(ent.DefaultJob.Company.DefaultAddress.Country)
                    Return Nothing
                Case ContactColumn.ReportFields.Company_Country_ISO2
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing AndAlso ent.DefaultJob.Company.DefaultAddress IsNot Nothing Then Return ent.DefaultJob.Company.DefaultAddress.Country
                    Return Nothing
                Case ContactColumn.ReportFields.Company_PostOffice
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing AndAlso ent.DefaultJob.Company.DefaultAddress IsNot Nothing Then Return ent.DefaultJob.Company.DefaultAddress.PostOffice
                    Return Nothing
                Case ContactColumn.ReportFields.Company_AdditionalInfo
                    If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing AndAlso ent.DefaultJob.Company.DefaultAddress IsNot Nothing Then Return ent.DefaultJob.Company.DefaultAddress.AdditionalInfo
                    Return Nothing
                Case Else
                    ' A field value with no case gives an empty value instead of an exception.
                    Return Nothing
            End Select
        End Function

    End Class
End Namespace
