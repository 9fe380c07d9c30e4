Imports MelraLin.Domain.Enums
Imports MelraLin.UI.Common.Helpers

Namespace Converters
''' <summary>
''' Reads a gender from CSV text: the localized name of a member (as the gender editor writes it)
''' or the member's own name, case-insensitive.
''' </summary>
Public Class StringToGender

    Public Shared Function TryParse(ByVal value As String, ByRef result As Gender) As Boolean
        If String.IsNullOrWhiteSpace(value) Then Return False
        value = value.Trim()
        For Each g As Gender In [Enum].GetValues(GetType(Gender))
            If String.Equals(value, EnumHelper.GetLocalizedEnumString(g), StringComparison.CurrentCultureIgnoreCase) OrElse
               String.Equals(value, g.ToString(), StringComparison.OrdinalIgnoreCase) Then
                result = g
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Throws InvalidCastException for text TryParse does not accept.
    ''' </summary>
    Public Shared Function CGender(ByVal value As String) As Gender
        Dim result As Gender
        If Not TryParse(value, result) Then Throw New InvalidCastException(String.Format("""{0}"" is not a gender.", value))
        Return result
    End Function

End Class
End Namespace
