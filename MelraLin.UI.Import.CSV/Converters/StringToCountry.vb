Imports MelraLin.UI.Common.CountryInfo.Helpers

Namespace Converters
''' <summary>
''' Reads a country from CSV text: its two-letter code or its name in the program's language,
''' case-insensitive. The result is the country code, as contacts and addresses store it.
''' </summary>
Public Class StringToCountry

    Public Shared Function TryParse(ByVal value As String, ByRef code As String) As Boolean
        If String.IsNullOrWhiteSpace(value) Then Return False
        value = value.Trim()

        If CountryHelper.GetCountryByCode(value.ToUpperInvariant()) IsNot Nothing Then
            code = value.ToUpperInvariant()
            Return True
        End If

        Dim name As String = CountryHelper.LocalizedCountryList().FirstOrDefault(Function(x) String.Equals(x, value, StringComparison.CurrentCultureIgnoreCase))
        If name Is Nothing Then Return False
        code = CountryHelper.GetCodeByCountry(name)
        Return True
    End Function

    ''' <summary>
    ''' Throws InvalidCastException for text TryParse does not accept.
    ''' </summary>
    Public Shared Function CCountry(ByVal value As String) As String
        Dim code As String = Nothing
        If Not TryParse(value, code) Then Throw New InvalidCastException(String.Format("""{0}"" is not a country.", value))
        Return code
    End Function

End Class
End Namespace
