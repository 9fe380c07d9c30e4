Imports MelraLin.UI.Common.CountryInfo
Namespace LabelPrinters.Convertors
    ''' <summary>
    ''' Fills a job's title, department, description, phone and mobile into a label template through
    ''' %PREFIX_FIELD% placeholders.
    ''' </summary>
    Public Class JobToStringConvertor

        Private Const PREFIX_JOB As String = "JOB"

        ''' <summary>
        ''' None of this class's shown replacements read CountryProvider.
        ''' </summary>
        Public Property CountryProvider As CountryController

        Public Function ReplaceVariables(ByVal str As String, ByVal ent As MelraLin.Domain.Entities.Job) As String
            Return ReplaceVariables(str, ent, PREFIX_JOB)
        End Function

        ''' <summary>
        ''' Each placeholder is built from the prefix and replaced in sequence. With prefix "JOB",
        ''' "%JOB_PHONE%" becomes ent.Phone. A Nothing field removes its placeholder, and a Nothing
        ''' ent or str throws.
        ''' </summary>
        Public Function ReplaceVariables(ByVal str As String, ByVal ent As MelraLin.Domain.Entities.Job, ByVal prefix As String) As String
            str = str.Replace(String.Format("%{0}_TITLE%", prefix), ent.Title)
            str = str.Replace(String.Format("%{0}_DEPARTMENT%", prefix), ent.Department)
            str = str.Replace(String.Format("%{0}_DESCRIPTION%", prefix), ent.Description)
            str = str.Replace(String.Format("%{0}_PHONE%", prefix), ent.Phone)
            str = str.Replace(String.Format("%{0}_MOBILE%", prefix), ent.Mobile)

            Return str
        End Function

    End Class
End Namespace
