Namespace Helpers
Public Class EnumHelper

    ''' <summary>
    ''' Returns localized string from resource file for current enum.
    ''' </summary>
    Public Shared Function GetLocalizedEnumString(ByVal en As [Enum]) As String
        ' The key is the type name plus the member name, so Color.Red looks up Color_Red.
        Dim str As String = String.Format("{0}_{1}", en.[GetType]().Name, en)
        Return My.Resources.EnumLanguage.ResourceManager.GetString(str)
    End Function

    ''' <summary>
    ''' Returns localized string from resource file for current enum.
    ''' </summary>
    Public Shared Function GetLocalizedEnumDisplayString(ByVal en As [Enum]) As String
        ' Display text lives under a _disp key. Without one, the plain enum text is used instead.
        Dim str As String = String.Format("{0}_{1}_disp", en.[GetType]().Name, en)
        Dim result As String = My.Resources.EnumLanguage.ResourceManager.GetString(str)
        If result Is Nothing Then
            result = GetLocalizedEnumString(en)
        End If
        Return result
    End Function

End Class
End Namespace
