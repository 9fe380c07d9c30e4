' Replaces %PREFIX_FIELD% placeholders in label text with values from a Contact and from the
' entities reachable from it. These are its default job, the job's company, the contact's and the
' company's default addresses, and the contact's, job's and company's default emails. Each related
' entity is handed to its own convertor with a longer prefix, so the job title becomes
' %CON_JOB_TITLE%. When a related entity is missing, a newly constructed one is used, so its
' placeholders are still replaced and not left as raw tokens on the label.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Common.CountryInfo.Helpers
Namespace LabelWriter.Convertors
Public Class ContactToStringConvertor

#Region "Constants"
    ''' <summary>
    ''' Prefixes build nested token names: each related entity adds a segment to the contact's
    ''' "CON", so the company's address fields read %CON_JOB_COM_ADR_...%.
    ''' </summary>
    Private Const PREFIX_CONTACT As String = "CON"
    Private Const PREFIX_CONTACT_ADDRESS As String = "CON_ADR"
    Private Const PREFIX_CONTACT_EMAIL As String = "CON_EML"

    Private Const PREFIX_CONTACT_JOB As String = "CON_JOB"
    Private Const PREFIX_CONTACT_JOB_EMAIL As String = "CON_JOB_EML"

    Private Const PREFIX_CONTACT_JOB_COMPANY As String = "CON_JOB_COM"
    Private Const PREFIX_CONTACT_JOB_COMPANY_ADDRESS As String = "CON_JOB_COM_ADR"
    Private Const PREFIX_CONTACT_JOB_COMPANY_EMAIL As String = "CON_JOB_COM_EML"
#End Region


    ''' <summary>
    ''' Uses the contact prefix "CON", so a template token such as %CON_FIRSTNAME% receives the
    ''' first name.
    ''' </summary>
    Public Function ReplaceVariables(ByVal str As String, ByVal ent As Contact) As String
        Return Me.ReplaceVariables(str, ent, PREFIX_CONTACT)
    End Function
    ''' <summary>
    ''' Works by successive String.Replace calls on the whole text, each replacing every occurrence
    ''' of one token. Tokens include the closing %, so %CON_TITLE% does not match inside
    ''' %CON_JOB_TITLE%. Where a value is Nothing, String.Replace removes the token.
    ''' </summary>
    Public Function ReplaceVariables(ByVal str As String, ByVal ent As Contact, ByVal prefix As String) As String
        str = str.Replace(String.Format("%{0}_FIRSTNAME%", prefix), ent.Firstname)
        str = str.Replace(String.Format("%{0}_MIDDLENAME%", prefix), ent.Middlename)
        str = str.Replace(String.Format("%{0}_LASTNAME%", prefix), ent.Lastname)
        str = str.Replace(String.Format("%{0}_FULLNAME%", prefix), ent.FullName)
        str = str.Replace(String.Format("%{0}_TITLE%", prefix), ent.Title)
        str = str.Replace(String.Format("%{0}_INITIALS%", prefix), ent.GetInitials)
        str = str.Replace(String.Format("%{0}_GENDER%", prefix), EnumHelper.GetLocalizedEnumDisplayString(ent.Gender))
        ' A Date compared with Nothing is checked against the default Date value. When no birth
        ' date is set, the three date-derived tokens are blanked rather than printed from that
        ' default.
        If ent.BirthDate <> Nothing Then
            str = str.Replace(String.Format("%{0}_BIRTHDATE%", prefix), ent.BirthDate.ToShortDateString)
            str = str.Replace(String.Format("%{0}_AGE%", prefix), ent.Age)
            str = str.Replace(String.Format("%{0}_ANNIVERSARY%", prefix), ent.Anniversary.ToShortDateString)
        Else
            str = str.Replace(String.Format("%{0}_BIRTHDATE%", prefix), String.Empty)
            str = str.Replace(String.Format("%{0}_AGE%", prefix), String.Empty)
            str = str.Replace(String.Format("%{0}_ANNIVERSARY%", prefix), String.Empty)
        End If

        str = str.Replace(String.Format("%{0}_BIRTHPLACE%", prefix), ent.BirthPlace)
        str = str.Replace(String.Format("%{0}_BIRTHCOUNTRY%", prefix), CountryHelper.GetCountryByCode(ent.BirthCountry))
        str = str.Replace(String.Format("%{0}_BIRTHCOUNTRY_ISO2%", prefix), ent.BirthCountry)
        str = str.Replace(String.Format("%{0}_NATIONALITY%", prefix), CountryHelper.GetCountryByCode(ent.Nationality))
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
        Static j As New JobToStringConvertor
        ' VB Static locals are created on the first call and then reused for later calls on the
        ' same instance. Without a default job, a new Job still clears every %CON_JOB_...% token.
        If Not ent.DefaultJob Is Nothing Then
            str = j.ReplaceVariables(str, ent.DefaultJob, PREFIX_CONTACT_JOB)
        Else
            Dim tmp = New Job
            str = j.ReplaceVariables(str, tmp, PREFIX_CONTACT_JOB)

        End If
        'company
        Static c As New CompanyToStringConvertor With {.CountryProvider = New CountryController(CountryHelper.Language)}
        ' Both the job and its company must exist. Otherwise a new Company fills the
        ' %CON_JOB_COM_...% tokens.
        If Not ent.DefaultJob Is Nothing AndAlso Not ent.DefaultJob.Company Is Nothing Then
            str = c.ReplaceVariables(str, ent.DefaultJob.Company, PREFIX_CONTACT_JOB_COMPANY)
        Else
            Dim tmp = New Company
            str = c.ReplaceVariables(str, tmp, PREFIX_CONTACT_JOB_COMPANY)
        End If

        ' One address convertor serves two prefixes: first the contact's own default address, then
        ' the job company's default address.
        Static a As New AddressToStringConvertor With {.CountryProvider = New CountryController(CountryHelper.Language)}
        If Not ent.DefaultAddress Is Nothing Then
            str = a.ReplaceVariables(str, ent.DefaultAddress, PREFIX_CONTACT_ADDRESS)
        Else
            Dim tmp = New Address
            str = a.ReplaceVariables(str, tmp, PREFIX_CONTACT_ADDRESS)
        End If
        ' All three links must be present before the company address is used. A short-circuiting
        ' AndAlso stops at the first Nothing, so a missing job never dereferences Company.
        If Not ent.DefaultJob Is Nothing AndAlso Not ent.DefaultJob.Company Is Nothing AndAlso Not ent.DefaultJob.Company.DefaultAddress Is Nothing Then
            str = a.ReplaceVariables(str, ent.DefaultJob.Company.DefaultAddress, PREFIX_CONTACT_JOB_COMPANY_ADDRESS)
        Else
            Dim tmp = New Address
            str = a.ReplaceVariables(str, tmp, PREFIX_CONTACT_JOB_COMPANY_ADDRESS)
        End If

        ' One email convertor covers three sources in order: the contact's own email (CON_EML),
        ' the job email (CON_JOB_EML) and the company email (CON_JOB_COM_EML).
        Static e As New EmailToStringConvertor
        If Not ent.DefaultEmail Is Nothing Then
            str = e.ReplaceVariables(str, ent.DefaultEmail, PREFIX_CONTACT_EMAIL)
        Else
            Dim tmp = New Email
            str = e.ReplaceVariables(str, tmp, PREFIX_CONTACT_EMAIL)
        End If
        ' The job email is used only when a default job exists.
        If Not ent.DefaultJob Is Nothing AndAlso Not ent.DefaultJob.Email Is Nothing Then
            str = e.ReplaceVariables(str, ent.DefaultJob.Email, PREFIX_CONTACT_JOB_EMAIL)
        Else
            Dim tmp = New Email
            str = e.ReplaceVariables(str, tmp, PREFIX_CONTACT_JOB_EMAIL)
        End If
        ' A missing job, company or company email falls back to a new Email.
        If Not ent.DefaultJob Is Nothing AndAlso Not ent.DefaultJob.Company Is Nothing AndAlso Not ent.DefaultJob.Company.DefaultEmail Is Nothing Then
            str = e.ReplaceVariables(str, ent.DefaultJob.Company.DefaultEmail, PREFIX_CONTACT_JOB_COMPANY_EMAIL)
        Else
            Dim tmp = New Email
            str = e.ReplaceVariables(str, tmp, PREFIX_CONTACT_JOB_COMPANY_EMAIL)
        End If

        Return str
    End Function

End Class
End Namespace
