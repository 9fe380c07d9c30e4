' Replaces the address and description placeholders of one Email in label text. It uses prefix
' "EML" unless a caller passes its own, so "CON_EML" gives %CON_EML_ADDRESS%.
Imports MelraLin.Domain.Entities
Namespace LabelWriter.Convertors
Public Class EmailToStringConvertor
    Private Const PREFIX_EMAIL As String = "EML"


    Public Function ReplaceVariables(ByVal str As String, ByVal ent As Email) As String
        Return Me.ReplaceVariables(str, ent, PREFIX_EMAIL)
    End Function
    ''' <summary>
    ''' ent must not be Nothing; callers pass a new Email instead.
    ''' </summary>
    Public Function ReplaceVariables(ByVal str As String, ByVal ent As Email, ByVal prefix As String) As String
        str = str.Replace(String.Format("%{0}_ADDRESS%", prefix), ent.Email)
        str = str.Replace(String.Format("%{0}_DESCRIPTION%", prefix), ent.Description)
        Return str
    End Function

End Class
End Namespace
