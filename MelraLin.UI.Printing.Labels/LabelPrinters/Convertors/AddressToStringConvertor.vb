Imports MelraLin.UI.Common.CountryInfo
Namespace LabelPrinters.Convertors
    ''' <summary>
    ''' Fills an address's fields into a label template by swapping placeholders of the form
    ''' %PREFIX_FIELD% for the field values.
    ''' </summary>
    Public Class AddressToStringConvertor

        Private Const PREFIX_ADDRESS As String = "ADR"

        Public Property CountryProvider As CountryController

        Public Function ReplaceVariables(ByVal str As String, ByVal ent As MelraLin.Domain.Entities.Address) As String
            Return ReplaceVariables(str, ent, PREFIX_ADDRESS)
        End Function

        ''' <summary>
        ''' Each placeholder is built from the prefix and replaced in turn with String.Replace,
        ''' which is case-sensitive; for example, prefix "ADR" turns "%ADR_CITY%" into ent.City. If
        ''' a field is Nothing, Replace removes the placeholder. A Nothing str or ent throws.
        ''' </summary>
        Public Function ReplaceVariables(ByVal str As String, ByVal ent As MelraLin.Domain.Entities.Address, ByVal prefix As String) As String
            str = str.Replace(String.Format("%{0}_NUMBER%", prefix), ent.Number)
            str = str.Replace(String.Format("%{0}_STREET%", prefix), ent.Street)
            str = str.Replace(String.Format("%{0}_CITY%", prefix), ent.City)
            str = str.Replace(String.Format("%{0}_POSTAL%", prefix), ent.Postal)
            str = str.Replace(String.Format("%{0}_REGION%", prefix), ent.Region)
            ' CountryProvider must be assigned before this call, or it throws here. The stored
            ' code is looked up for the country name, while %..._COUNTRY_ISO2% below gets the raw
            ' code. The closing % stops the two placeholders from matching each other.
            str = str.Replace(String.Format("%{0}_COUNTRY%", prefix), CountryProvider.GetCountryByCode(ent.Country))
            str = str.Replace(String.Format("%{0}_COUNTRY_ISO2%", prefix), ent.Country)
            str = str.Replace(String.Format("%{0}_POSTOFFICE%", prefix), ent.PostOffice)
            str = str.Replace(String.Format("%{0}_ADDITIONALINFO%", prefix), ent.AdditionalInfo)

            Return str
        End Function

    End Class
End Namespace
