Namespace CountryInfo.Helpers

''' <summary>
''' The country list in the program's language, set once at start ("nl" or "en").
''' </summary>
Public Class CountryHelper

    Public Shared Property Language As String = "en"

    Public Shared Function LocalizedCountryList() As IEnumerable(Of String)
        Return New CountryController(Language).LocalizedCountryList()
    End Function

    Public Shared Function GetCountryByCode(ByVal code As String) As String
        Return New CountryController(Language).GetCountryByCode(code)
    End Function

    Public Shared Function GetCodeByCountry(ByVal country As String) As String
        Return New CountryController(Language).GetCodeByCountry(country)
    End Function

End Class

End Namespace
