Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common.CountryInfo.Helpers

Namespace GoogleMaps.StaticMap
''' <summary>
''' The Google Maps page of an address.
''' </summary>
Public Class Map

    Private Const MAPS_URL As String = "https://maps.google.com/maps?q="

    Public Property Address As Address

    Public Function HasEnoughData() As Boolean
        Return HasEnoughData(Address)
    End Function

    ''' <summary>
    ''' An address can be found on the map when it has a city or a postal code.
    ''' </summary>
    Public Shared Function HasEnoughData(ByVal adr As Address) As Boolean
        Return adr IsNot Nothing AndAlso (Not String.IsNullOrWhiteSpace(adr.City) OrElse Not String.IsNullOrWhiteSpace(adr.Postal))
    End Function

    ''' <summary>
    ''' The URL of the map page searching for the address (street number, postal city, region, country).
    ''' </summary>
    Public Function GetWebsiteURL() As String
        Dim parts As New List(Of String)
        If Address IsNot Nothing Then
            parts.Add(Join(Address.Street, Address.Number))
            parts.Add(Join(Address.Postal, Address.City))
            parts.Add(Address.Region)
            If Not String.IsNullOrWhiteSpace(Address.Country) Then parts.Add(CountryHelper.GetCountryByCode(Address.Country))
        End If
        Return MAPS_URL & Uri.EscapeDataString(String.Join(", ", parts.Where(Function(p) Not String.IsNullOrWhiteSpace(p)).Select(Function(p) p.Trim())))
    End Function

    Private Shared Function Join(ByVal first As String, ByVal second As String) As String
        Return String.Join(" ", New String() {first, second}.Where(Function(p) Not String.IsNullOrWhiteSpace(p)).Select(Function(p) p.Trim()))
    End Function

End Class
End Namespace
