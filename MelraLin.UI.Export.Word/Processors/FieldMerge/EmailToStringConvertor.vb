Imports MelraLin.UI.Common.CountryInfo

Namespace Processors.FieldMerge


''' <summary>
''' Maps e-mail fields: prefix_ADDRESS gives the address, prefix_DESCRIPTION its description,
''' anything else Nothing.
''' </summary>
Public Class EmailToStringConvertor

    ''' <summary>
    ''' With this prefix, the two-argument overload answers "EML_ADDRESS" and "EML_DESCRIPTION".
    ''' </summary>
    Private Const PREFIX_EMAIL As String = "EML"

    Public Function ReplaceField(ByVal fieldName As String, ByVal ent As Domain.Entities.Email) As String
        Return ReplaceField(fieldName, ent, PREFIX_EMAIL)
    End Function
    ''' <summary>
    ''' Other converters pass longer prefixes, for example "CON_JOB_COM_EML", so
    ''' "CON_JOB_COM_EML_ADDRESS" returns ent.Email.
    ''' </summary>
    Public Function ReplaceField(ByVal fieldName As String, ByVal ent As Domain.Entities.Email, ByVal prefix As String) As String

        If fieldName = String.Format("{0}_ADDRESS", prefix) Then
            Return ent.Email
        ElseIf fieldName = String.Format("{0}_DESCRIPTION", prefix) Then
            Return ent.Description
        Else
            ' Any other suffix yields Nothing.
            Return Nothing
        End If

    End Function

End Class
End Namespace
