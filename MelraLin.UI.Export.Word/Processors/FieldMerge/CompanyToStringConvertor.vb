Imports MelraLin.UI.Common.CountryInfo
Imports MelraLin.Domain.Entities

Namespace Processors.FieldMerge


''' <summary>
''' Maps company merge fields to text. Plain fields match prefix plus suffix exactly. Address and
''' e-mail fields are recognized by the fixed COM_ADR and COM_EML prefixes whatever prefix was
''' passed. Unknown names return Nothing.
''' </summary>
Public Class CompanyToStringConvertor

    ''' <summary>
    ''' Default prefix for the two-argument overload. Callers pass their own prefix instead, for
    ''' example "CON_JOB_COM", so that "CON_JOB_COM_NAME" resolves through the plain-field branches
    ''' below.
    ''' </summary>
    Private Const PREFIX_COMPANY As String = "COM"
    Private Const PREFIX_COMPANY_ADDRESS As String = "COM_ADR"
    Private Const PREFIX_COMPANY_EMAIL As String = "COM_EML"

    Public Function ReplaceField(ByVal fieldName As String, ByVal ent As Company) As String
        Return ReplaceField(fieldName, ent, PREFIX_COMPANY)
    End Function
    Public Function ReplaceField(ByVal fieldName As String, ByVal ent As Company, ByVal prefix As String) As String

        ' Static locals are created once per converter instance and reused on every call.
        Static convA As New AddressToStringConvertor
        Static convE As New EmailToStringConvertor

        ' The second format argument is ignored. With prefix "COM", this compares against
        ' "COM_NAME".
        If fieldName = String.Format("{0}_NAME", prefix, prefix) Then
            Return ent.Name
        ElseIf fieldName = String.Format("{0}_DESCRIPTION", prefix) Then
            Return ent.Description
        ElseIf fieldName = String.Format("{0}_BRANCHE", prefix) Then
            Return ent.Branche
        ElseIf fieldName = String.Format("{0}_PHONE", prefix) Then
            Return ent.Phone
        ElseIf fieldName = String.Format("{0}_WEBSITE", prefix) Then
            Return ent.Website
        ElseIf fieldName = String.Format("{0}_FAX", prefix) Then
            Return ent.Fax

        ElseIf fieldName = String.Format("{0}_COMMENT", prefix) Then
            Return ent.Comment

        ElseIf fieldName.StartsWith(PREFIX_COMPANY_ADDRESS) AndAlso ent.DefaultAddress IsNot Nothing Then
            ' A missing DefaultAddress skips this branch. The e-mail test fails too, so the name
            ' ends at Nothing.
            Return convA.ReplaceField(fieldName, ent.DefaultAddress, PREFIX_COMPANY_ADDRESS)

        ElseIf fieldName.StartsWith(PREFIX_COMPANY_EMAIL) AndAlso ent.DefaultEmail IsNot Nothing Then
            Return convE.ReplaceField(fieldName, ent.DefaultEmail, PREFIX_COMPANY_EMAIL)

        Else
            ' Nothing, or a blank value from any branch, makes FieldMergeProcessor delete the
            ' field instead of typing text.
            Return Nothing
        End If

    End Function

End Class
End Namespace
