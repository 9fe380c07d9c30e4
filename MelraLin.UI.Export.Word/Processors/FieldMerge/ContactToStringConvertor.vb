Imports MelraLin.UI.Common.CountryInfo

Namespace Processors.FieldMerge
''' <summary>
''' Maps contact merge fields to text, including fields of the contact's default job, its company,
''' and their addresses and e-mails. Unknown names, or names whose linked entity is missing, yield
''' Nothing so the field is deleted.
''' </summary>
Public Class ContactToStringConvertor

    ''' <summary>
    ''' Prefix used by the two-argument overload, so plain fields read "CON_FIRSTNAME", "CON_PHONE"
    ''' and so on.
    ''' </summary>
    Private Const PREFIX_CONTACT As String = "CON"

    Private Const PREFIX_CONTACT_ADDRESS As String = "CON_ADR"
    Private Const PREFIX_CONTACT_EMAIL As String = "CON_EML"

    ''' <summary>
    ''' The StartsWith branches below must test longer prefixes before shorter ones that begin them.
    ''' "CON_JOB_COM_ADR_X" also starts with "CON_JOB_COM" and "CON_JOB", so moving a shorter test
    ''' up would route it to the wrong converter.
    ''' </summary>
    Private Const PREFIX_CONTACT_JOB As String = "CON_JOB"
    Private Const PREFIX_CONTACT_JOB_EMAIL As String = "CON_JOB_EML"

    Private Const PREFIX_CONTACT_JOB_COMPANY As String = "CON_JOB_COM"
    Private Const PREFIX_CONTACT_JOB_COMPANY_ADDRESSS As String = "CON_JOB_COM_ADR"
    Private Const PREFIX_CONTACT_JOB_COMPANY_EMAIL As String = "CON_JOB_COM_EML"


    Public Function ReplaceField(ByVal fieldName As String, ByVal ent As Domain.Entities.Contact) As String
        Return ReplaceField(fieldName, ent, PREFIX_CONTACT)
    End Function
    Public Function ReplaceField(ByVal fieldName As String, ByVal ent As Domain.Entities.Contact, ByVal prefix As String) As String

        ' Static locals are created once per converter instance and reused on every call.
        Static convA As New AddressToStringConvertor
        Static convE As New EmailToStringConvertor
        Static convJ As New JobToStringConvertor
        Static convC As New CompanyToStringConvertor

        ' The extra format argument is ignored. With the default prefix, this matches
        ' "CON_FIRSTNAME".
        If fieldName = String.Format("{0}_FIRSTNAME", prefix, prefix) Then
            Return ent.Firstname
        ElseIf fieldName = String.Format("{0}_MIDDLENAME", prefix) Then
            Return ent.Middlename
        ElseIf fieldName = String.Format("{0}_LASTNAME", prefix) Then
            Return ent.Lastname

        ElseIf fieldName = String.Format("{0}_FULLNAME", prefix) Then
            Return ent.FullName
        ElseIf fieldName = String.Format("{0}_TITLE", prefix) Then
            Return ent.Title
        ElseIf fieldName = String.Format("{0}_INITIALS", prefix) Then
            Return ent.GetInitials

        ElseIf fieldName = String.Format("{0}_GENDER", prefix) Then
            ' The enum value is turned into its localized display text rather than the enum member
            ' name.
            Return UI.Common.Helpers.EnumHelper.GetLocalizedEnumDisplayString(ent.Gender)
        ElseIf fieldName = String.Format("{0}_BIRTHDATE", prefix) Then
            ' Formatted with the current culture's short date pattern.
            Return ent.BirthDate.ToShortDateString()
        ElseIf fieldName = String.Format("{0}_AGE", prefix) Then
            Return ent.Age
        ElseIf fieldName = String.Format("{0}_ANNIVERSARY", prefix) Then
            ' Like BIRTHDATE, this is formatted with the current culture's short date pattern.
            Return ent.Anniversary.ToShortDateString()
        ElseIf fieldName = String.Format("{0}_BIRTHPLACE", prefix) Then
            Return ent.BirthPlace
        ElseIf fieldName = String.Format("{0}_BIRTHCOUNTRY_ISO2", prefix) Then
            ' Returns the stored code unchanged. The BIRTHCOUNTRY branch below instead passes that
            ' code to CountryHelper.GetCountryByCode. Both are exact matches, so their order does
            ' not matter.
            Return ent.BirthCountry
        ElseIf fieldName = String.Format("{0}_BIRTHCOUNTRY", prefix) Then
            Return UI.Common.CountryInfo.Helpers.CountryHelper.GetCountryByCode(ent.BirthCountry)
        ElseIf fieldName = String.Format("{0}_NATIONALITY_ISO2", prefix) Then
            ' Same pairing as birth country: the stored value here, and the CountryHelper lookup
            ' in the next branch.
            Return ent.Nationality
        ElseIf fieldName = String.Format("{0}_NATIONALITY", prefix) Then
            Return UI.Common.CountryInfo.Helpers.CountryHelper.GetCountryByCode(ent.Nationality)
        ElseIf fieldName = String.Format("{0}_NIN", prefix) Then
            Return ent.NIN
        ElseIf fieldName = String.Format("{0}_BANKACCOUNT", prefix) Then
            Return ent.BankAccount

            ' Contactdata values
        ElseIf fieldName = String.Format("{0}_PHONE", prefix) Then
            Return ent.Phone
        ElseIf fieldName = String.Format("{0}_MOBILE", prefix) Then
            Return ent.Mobile
        ElseIf fieldName = String.Format("{0}_FAX", prefix) Then
            Return ent.Fax
        ElseIf fieldName = String.Format("{0}_WEBSITE", prefix) Then
            Return ent.Website
        ElseIf fieldName = String.Format("{0}_IM", prefix) Then
            Return ent.IM

            ' Extras
        ElseIf fieldName = String.Format("{0}_COMMENT", prefix) Then
            Return ent.Comment

            ' Address
        ElseIf fieldName.StartsWith(PREFIX_CONTACT_JOB_COMPANY_ADDRESSS) AndAlso ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing AndAlso ent.DefaultJob.Company.DefaultAddress IsNot Nothing Then
            ' Requires the whole chain DefaultJob, Company and DefaultAddress to exist. If only
            ' the address is missing, the name falls to the company branch.
            ' CompanyToStringConvertor then finds no exact match and no "COM_ADR" start, because
            ' the name begins with "CON_", so it returns Nothing.
            Return convA.ReplaceField(fieldName, ent.DefaultJob.Company.DefaultAddress, PREFIX_CONTACT_JOB_COMPANY_ADDRESSS)

            ' Email (Business)
        ElseIf fieldName.StartsWith(PREFIX_CONTACT_JOB_COMPANY_EMAIL) AndAlso ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing AndAlso ent.DefaultJob.Company.DefaultEmail IsNot Nothing Then
            ' Tested before the company branch, since "CON_JOB_COM_EML_ADDRESS" also starts with
            ' "CON_JOB_COM".
            Return convE.ReplaceField(fieldName, ent.DefaultJob.Company.DefaultEmail, PREFIX_CONTACT_JOB_COMPANY_EMAIL)

            ' Company
        ElseIf fieldName.StartsWith(PREFIX_CONTACT_JOB_COMPANY) AndAlso ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Company IsNot Nothing Then
            ' CompanyToStringConvertor only recognizes address and e-mail names under its fixed
            ' "COM_ADR"/"COM_EML" prefixes. A contact's company address and e-mail therefore must
            ' be resolved by the two branches above; here only the plain company fields are
            ' reached.
            Return convC.ReplaceField(fieldName, ent.DefaultJob.Company, PREFIX_CONTACT_JOB_COMPANY)

            ' Email (Job)
        ElseIf fieldName.StartsWith(PREFIX_CONTACT_JOB_EMAIL) AndAlso ent.DefaultJob IsNot Nothing AndAlso ent.DefaultJob.Email IsNot Nothing Then
            ' Must precede the CON_JOB test, because "CON_JOB_EML_ADDRESS" starts with "CON_JOB"
            ' too.
            Return convE.ReplaceField(fieldName, ent.DefaultJob.Email, PREFIX_CONTACT_JOB_EMAIL)

            ' Job
        ElseIf fieldName.StartsWith(PREFIX_CONTACT_JOB) AndAlso ent.DefaultJob IsNot Nothing Then
            ' Receives every remaining "CON_JOB…" name whose job exists, including company names
            ' whose Company is Nothing.
            Return convJ.ReplaceField(fieldName, ent.DefaultJob, PREFIX_CONTACT_JOB)

            ' Address (Contact)
        ElseIf fieldName.StartsWith(PREFIX_CONTACT_ADDRESS) AndAlso ent.DefaultAddress IsNot Nothing Then
            ' "CON_ADR" shares no leading text with the job prefixes, so its position after them
            ' does not change the outcome.
            Return convA.ReplaceField(fieldName, ent.DefaultAddress, PREFIX_CONTACT_ADDRESS)

            ' Email (Default Contact)
        ElseIf fieldName.StartsWith(PREFIX_CONTACT_EMAIL) AndAlso ent.DefaultEmail IsNot Nothing Then
            Return convE.ReplaceField(fieldName, ent.DefaultEmail, PREFIX_CONTACT_EMAIL)

        Else
            ' Unknown names end here, and so do names whose linked job, company, address or e-mail
            ' is Nothing.
            Return Nothing
        End If

    End Function

End Class
End Namespace
