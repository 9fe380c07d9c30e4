Imports MelraLin.UI.Common.CountryInfo
Namespace LabelPrinters.Convertors
    ''' <summary>
    ''' Fills company fields into a label template, then fills the company's default address and
    ''' default email through the address and email convertors.
    ''' </summary>
    Public Class CompanyToStringConvertor
        Private Const PREFIX_COMPANY As String = "COM"
        ''' <summary>
        ''' Nested prefixes give placeholders such as "%COM_ADR_CITY%". These never match a company
        ''' placeholder like "%COM_NAME%", so the order of replacement doesn't matter.
        ''' </summary>
        Private Const PREFIX_COMPANY_ADDRESS As String = "COM_ADR"
        Private Const PREFIX_COMPANY_EMAIL As String = "COM_EML"

        Public Property CountryProvider As CountryController

        Public Function ReplaceVariables(ByVal str As String, ByVal ent As MelraLin.Domain.Entities.Company) As String
            Return ReplaceVariables(str, ent, PREFIX_COMPANY)
        End Function

        ''' <summary>
        ''' Only the company's own fields use the prefix argument. The address and email
        ''' placeholders always use COM_ADR and COM_EML, whatever prefix is passed.
        ''' </summary>
        Public Function ReplaceVariables(ByVal str As String, ByVal ent As MelraLin.Domain.Entities.Company, ByVal prefix As String) As String
            str = str.Replace(String.Format("%{0}_NAME%", prefix), ent.Name)
            str = str.Replace(String.Format("%{0}_DESCRIPTION%", prefix), ent.Description)
            str = str.Replace(String.Format("%{0}_BRANCHE%", prefix), ent.Branche)
            str = str.Replace(String.Format("%{0}_PHONE%", prefix), ent.Phone)
            str = str.Replace(String.Format("%{0}_WEBSITE%", prefix), ent.Website)
            str = str.Replace(String.Format("%{0}_FAX%", prefix), ent.Fax)
            str = str.Replace(String.Format("%{0}_COMMENT%", prefix), ent.Comment)

            ' Static locals are created once per convertor instance and reused on later calls.
            ' CountryProvider is copied again on every call so the nested convertor follows the
            ' current property value.
            Static addressConvertor As New AddressToStringConvertor
            addressConvertor.CountryProvider = CountryProvider
            If ent.DefaultAddress IsNot Nothing Then
                str = addressConvertor.ReplaceVariables(str, ent.DefaultAddress, PREFIX_COMPANY_ADDRESS)
            Else
                ' With no default address, a new Address is used so the COM_ADR placeholders are
                ' still replaced rather than left in the text. The country lookup still runs, so
                ' CountryProvider is needed here too.
                str = addressConvertor.ReplaceVariables(str, New MelraLin.Domain.Entities.Address, PREFIX_COMPANY_ADDRESS)
            End If

            Static emailConvertor As New EmailToStringConvertor
            emailConvertor.CountryProvider = CountryProvider
            If ent.DefaultEmail IsNot Nothing Then
                str = emailConvertor.ReplaceVariables(str, ent.DefaultEmail, PREFIX_COMPANY_EMAIL)
            Else
                ' With no default email, a new Email stands in so the COM_EML placeholders are
                ' still consumed.
                str = emailConvertor.ReplaceVariables(str, New MelraLin.Domain.Entities.Email, PREFIX_COMPANY_EMAIL)
            End If

            Return str
        End Function

    End Class
End Namespace
