Imports MelraLin.UI.Common.CountryInfo
Namespace LabelPrinters.Convertors
    ''' <summary>
    ''' Fills an email entry's address and description into a template through %PREFIX_ADDRESS% and
    ''' %PREFIX_DESCRIPTION% placeholders.
    ''' </summary>
    Public Class EmailToStringConvertor

        Private Const PREFIX_EMAIL As String = "EML"

        Public Property CountryProvider As CountryController

        Public Function ReplaceVariables(ByVal str As String, ByVal ent As MelraLin.Domain.Entities.Email) As String
            Return ReplaceVariables(str, ent, PREFIX_EMAIL)
        End Function

        Public Function ReplaceVariables(ByVal str As String, ByVal ent As MelraLin.Domain.Entities.Email, ByVal prefix As String) As String
            ' The Email property goes into the _ADDRESS placeholder. For example, prefix "EML"
            ' gives "%EML_ADDRESS%". A Nothing value removes the placeholder.
            str = str.Replace(String.Format("%{0}_ADDRESS%", prefix), ent.Email)
            str = str.Replace(String.Format("%{0}_DESCRIPTION%", prefix), ent.Description)

            Return str
        End Function

    End Class
End Namespace
