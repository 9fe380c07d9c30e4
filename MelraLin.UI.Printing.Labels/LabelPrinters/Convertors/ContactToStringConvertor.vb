Imports MelraLin.UI.Common.CountryInfo
Namespace LabelPrinters.Convertors
    ''' <summary>
    ''' Fills %PREFIX_FIELD% placeholders with a contact's data, then hands the same string to job,
    ''' company, address and e-mail convertors under longer prefixes, so one template can mix all of
    ''' them.
    ''' </summary>
    Public Class ContactToStringConvertor
        Private Const PREFIX_CONTACT As String = "CON"
        'Address of the contact it self
        Private Const PREFIX_CONTACT_ADDRESS As String = "CON_ADR"
        Private Const PREFIX_CONTACT_EMAIL As String = "CON_EML"
        'Job of the contact
        Private Const PREFIX_CONTACT_JOB As String = "CON_JOB"
        Private Const PREFIX_CONTACT_JOB_EMAIL As String = "CON_JOB_EML"
        'Company of the job of the contact
        Private Const PREFIX_CONTACT_JOB_COMPANY As String = "CON_JOB_COM"
        'Address of the company of the job of the contact
        Private Const PREFIX_CONTACT_JOB_COMPANY_ADDRESS As String = "CON_JOB_COM_ADR"
        Private Const PREFIX_CONTACT_JOB_COMPANY_EMAIL As String = "CON_JOB_COM_EML"

        ''' <summary>
        ''' Must be set before ReplaceVariables runs: it is used for the birth country and
        ''' nationality names and is copied into each nested convertor on every call.
        ''' </summary>
        Public Property CountryProvider As CountryController

        Public Function ReplaceVariables(ByVal str As String, ByVal ent As MelraLin.Domain.entities.Contact) As String
            ' Uses the root prefix, so "%CON_LASTNAME%" becomes the Lastname.
            Return ReplaceVariables(str, ent, PREFIX_CONTACT)
        End Function

        ''' <summary>
        ''' Each replacement is exact and case-sensitive, and the closing % keeps
        ''' "%CON_BIRTHCOUNTRY%" from matching inside "%CON_BIRTHCOUNTRY_ISO2%". When a field is
        ''' Nothing, String.Replace removes the placeholder rather than leaving it.
        ''' </summary>
        Public Function ReplaceVariables(ByVal str As String, ByVal ent As MelraLin.Domain.entities.Contact, ByVal prefix As String) As String
            str = str.Replace(String.Format("%{0}_FIRSTNAME%", prefix), ent.Firstname)
            str = str.Replace(String.Format("%{0}_MIDDLENAME%", prefix), ent.Middlename)
            str = str.Replace(String.Format("%{0}_LASTNAME%", prefix), ent.Lastname)
            str = str.Replace(String.Format("%{0}_FULLNAME%", prefix), ent.FullName)
            str = str.Replace(String.Format("%{0}_TITLE%", prefix), ent.Title)
            str = str.Replace(String.Format("%{0}_INITIALS%", prefix), ent.GetInitials())
            ' BirthDate is a Date, so Nothing here means the default Date value. A contact with
            ' that value gets the birth date, age and anniversary placeholders removed instead of
            ' printing that date.
            If ent.BirthDate <> Nothing Then
                str = str.Replace(String.Format("%{0}_BIRTHDATE%", prefix), ent.BirthDate.ToShortDateString)
                ' Age is converted with CStr because Replace needs a string.
                str = str.Replace(String.Format("%{0}_AGE%", prefix), CStr(ent.Age))
                str = str.Replace(String.Format("%{0}_ANNIVERSARY%", prefix), ent.Anniversary.ToShortDateString)
            Else
                str = str.Replace(String.Format("%{0}_BIRTHDATE%", prefix), String.Empty)
                str = str.Replace(String.Format("%{0}_AGE%", prefix), String.Empty)
                str = str.Replace(String.Format("%{0}_ANNIVERSARY%", prefix), String.Empty)
            End If
            str = str.Replace(String.Format("%{0}_BIRTHPLACE%", prefix), ent.BirthPlace)
            ' The name placeholder gets the country found for the stored code through
            ' CountryProvider, which throws if the provider was never set. The _ISO2 placeholder
            ' gets the raw code.
            str = str.Replace(String.Format("%{0}_BIRTHCOUNTRY%", prefix), CountryProvider.GetCountryByCode(ent.BirthCountry))
            str = str.Replace(String.Format("%{0}_BIRTHCOUNTRY_ISO2%", prefix), ent.BirthCountry)
            str = str.Replace(String.Format("%{0}_NATIONALITY%", prefix), CountryProvider.GetCountryByCode(ent.Nationality))
            str = str.Replace(String.Format("%{0}_NATIONALITY_ISO2%", prefix), ent.Nationality)
            str = str.Replace(String.Format("%{0}_BANKACCOUNT%", prefix), ent.BankAccount)
            str = str.Replace(String.Format("%{0}_NIN%", prefix), ent.NIN)
            str = str.Replace(String.Format("%{0}_PHONE%", prefix), ent.Phone)
            str = str.Replace(String.Format("%{0}_MOBILE%", prefix), ent.Mobile)
            str = str.Replace(String.Format("%{0}_FAX%", prefix), ent.Fax)
            str = str.Replace(String.Format("%{0}_WEBSITE%", prefix), ent.Website)
            str = str.Replace(String.Format("%{0}_FAX%", prefix), ent.Fax)
            str = str.Replace(String.Format("%{0}_IM%", prefix), ent.IM)
            str = str.Replace(String.Format("%{0}_COMMENT%", prefix), ent.Comment)

            'job
            Static jobConvertor As New JobToStringConvertor
            ' A Static local is created on the first call for this instance and reused afterwards;
            ' reassigning the provider on each call makes later changes to CountryProvider reach
            ' it.
            jobConvertor.CountryProvider = CountryProvider
            If ent.DefaultJob IsNot Nothing Then
                str = jobConvertor.ReplaceVariables(str, ent.DefaultJob, PREFIX_CONTACT_JOB)
            Else
                ' With no default job, a freshly constructed Job still consumes the CON_JOB
                ' placeholders, so they are not printed literally.
                str = jobConvertor.ReplaceVariables(str, New MelraLin.Domain.Entities.Job, PREFIX_CONTACT_JOB)
            End If


            'company
            Static companyConvertor As New CompanyToStringConvertor
            companyConvertor.CountryProvider = CountryProvider
            ' Both the job and its company must exist; otherwise a new Company fills the
            ' CON_JOB_COM placeholders.
            If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing Then
                str = companyConvertor.ReplaceVariables(str, ent.DefaultJob.Company, PREFIX_CONTACT_JOB_COMPANY)
            Else
                str = companyConvertor.ReplaceVariables(str, New MelraLin.Domain.Entities.Company, PREFIX_CONTACT_JOB_COMPANY)
            End If

            Static addressConvertor As New AddressToStringConvertor
            ' One address convertor serves two prefixes, CON_ADR for the contact and
            ' CON_JOB_COM_ADR for the job's company, so the two addresses stay separate
            ' placeholders.
            addressConvertor.CountryProvider = CountryProvider
            If ent.DefaultAddress IsNot Nothing Then
                str = addressConvertor.ReplaceVariables(str, ent.DefaultAddress, PREFIX_CONTACT_ADDRESS)
            Else
                str = addressConvertor.ReplaceVariables(str, New MelraLin.Domain.Entities.Address, PREFIX_CONTACT_ADDRESS)
            End If

            ' Every link in the chain from job to company to address is checked before it is read,
            ' so a missing link falls back to an empty Address instead of throwing.
            If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing AndAlso ent.DefaultJob.Company.DefaultAddress IsNot Nothing Then
                str = addressConvertor.ReplaceVariables(str, ent.DefaultJob.Company.DefaultAddress, PREFIX_CONTACT_JOB_COMPANY_ADDRESS)
            Else
                str = addressConvertor.ReplaceVariables(str, New MelraLin.Domain.Entities.Address, PREFIX_CONTACT_JOB_COMPANY_ADDRESS)
            End If

            Static emailConvertor As New EmailToStringConvertor
            ' One e-mail convertor fills three prefixes in turn: contact, job, and the job's
            ' company.
            emailConvertor.CountryProvider = CountryProvider
            If ent.DefaultEmail IsNot Nothing Then
                str = emailConvertor.ReplaceVariables(str, ent.DefaultEmail, PREFIX_CONTACT_EMAIL)
            Else
                str = emailConvertor.ReplaceVariables(str, New MelraLin.Domain.Entities.Email, PREFIX_CONTACT_EMAIL)
            End If

            ' The job's e-mail uses CON_JOB_EML, kept apart from the contact's own CON_EML.
            If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Email IsNot Nothing Then
                str = emailConvertor.ReplaceVariables(str, ent.DefaultJob.Email, PREFIX_CONTACT_JOB_EMAIL)
            Else
                str = emailConvertor.ReplaceVariables(str, New MelraLin.Domain.Entities.Email, PREFIX_CONTACT_JOB_EMAIL)
            End If

            ' The company e-mail requires the job, its company and that company's default e-mail;
            ' otherwise a new Email fills CON_JOB_COM_EML.
            If ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing AndAlso ent.DefaultJob.Company.DefaultEmail IsNot Nothing Then
                str = emailConvertor.ReplaceVariables(str, ent.DefaultJob.Company.DefaultEmail, PREFIX_CONTACT_JOB_COMPANY_EMAIL)
            Else
                str = emailConvertor.ReplaceVariables(str, New MelraLin.Domain.Entities.Email, PREFIX_CONTACT_JOB_COMPANY_EMAIL)
            End If

            ' Placeholders whose names match none of the patterns above are returned unchanged.
            Return str
        End Function

    End Class
End Namespace
