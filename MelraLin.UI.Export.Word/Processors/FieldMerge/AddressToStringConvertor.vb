' Maps one Word merge-field name to one address value. Field names are a prefix plus a fixed
' suffix, and the one-argument overload uses the prefix "ADR". A name that matches no suffix gives
' Nothing.
Imports MelraLin.UI.Common.CountryInfo

Namespace Processors.FieldMerge
Public Class AddressToStringConvertor

    Private Const PREFIX_ADDRESS As String = "ADR"

    Public Function ReplaceField(ByVal fieldName As String, ByVal ent As Domain.Entities.Address) As String
        Return ReplaceField(fieldName, ent, PREFIX_ADDRESS)
    End Function
    ''' <summary>
    ''' The prefix makes field names such as "ADR_CITY" return City, and the same mapping can serve
    ''' another prefix.
    ''' </summary>
    Public Function ReplaceField(ByVal fieldName As String, ByVal ent As Domain.Entities.Address, ByVal prefix As String) As String
        If fieldName = String.Format("{0}_NUMBER", prefix) Then
            Return ent.Number
        ElseIf fieldName = String.Format("{0}_STREET", prefix) Then
            Return ent.Street
        ElseIf fieldName = String.Format("{0}_CITY", prefix) Then
            Return ent.City
        ElseIf fieldName = String.Format("{0}_POSTAL", prefix) Then
            Return ent.Postal
        ElseIf fieldName = String.Format("{0}_REGION", prefix) Then
            Return ent.Region
        ElseIf fieldName = String.Format("{0}_COUNTRY_ISO2", prefix) Then
            Return ent.Country
        ElseIf fieldName = String.Format("{0}_COUNTRY", prefix) Then
            ' Returns the country found for the stored code through CountryHelper, while
            ' _COUNTRY_ISO2 returns the raw code.
            Return UI.Common.CountryInfo.Helpers.CountryHelper.GetCountryByCode(ent.Country)
        ElseIf fieldName = String.Format("{0}_POSTOFFICE", prefix) Then
            Return ent.PostOffice
        ElseIf fieldName = String.Format("{0}_ADDITIONALINFO", prefix) Then
            Return ent.AdditionalInfo
        Else
            ' The merge deletes any field whose replacement is null or whitespace.
            Return Nothing
        End If
    End Function

End Class
End Namespace
