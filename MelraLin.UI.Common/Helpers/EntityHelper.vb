Imports System.Linq.Expressions

Namespace Helpers

Public Class EntityHelper

    ''' <summary>
    ''' Returns localized string from resource file for current entity. 
    ''' </summary>
    Public Shared Function GetLocalizedEntityString(Of P, Q)(ByVal expr As Expression(Of Func(Of P, Q))) As String

        ' Function(x) x.Address.City yields "Address.City".
        Dim s = LamdaHelper.GetLamdaExpressionString(expr)

        Return GetLocalizedEntityString(s)
    End Function

    Public Shared Function GetLocalizedEntityString(ByVal field As String) As String
        ' Keys use underscores, so Address.City is looked up as Address_City. A missing key
        ' returns Nothing.
        Dim str = field.Replace(".", "_") 'Replace all "." with "_"
        Return My.Resources.EntityLanguage.ResourceManager.GetString(str)
    End Function

End Class
End Namespace
