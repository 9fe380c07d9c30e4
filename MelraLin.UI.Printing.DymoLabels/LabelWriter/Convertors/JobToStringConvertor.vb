' Replaces title, department, description, phone and mobile placeholders for one Job. The
' one-argument overload uses "JOB", giving tokens like %JOB_TITLE%, while the contact convertor
' passes "CON_JOB".
Imports MelraLin.Domain.Entities
Namespace LabelWriter.Convertors
Public Class JobToStringConvertor

#Region "Constants"
    Private Const PREFIX_JOB As String = "JOB"
#End Region

    Public Function ReplaceVariables(ByVal str As String, ByVal ent As Job) As String
        Return Me.ReplaceVariables(str, ent, PREFIX_JOB)
    End Function
    ''' <summary>
    ''' ent must not be Nothing; the contact convertor substitutes a new Job when there is no
    ''' default job.
    ''' </summary>
    Public Function ReplaceVariables(ByVal str As String, ByVal ent As Job, ByVal prefix As String) As String
        'job
        str = str.Replace(String.Format("%{0}_TITLE%", prefix), ent.Title)
        str = str.Replace(String.Format("%{0}_DEPARTMENT%", prefix), ent.Department)
        str = str.Replace(String.Format("%{0}_DESCRIPTION%", prefix), ent.Description)
        str = str.Replace(String.Format("%{0}_PHONE%", prefix), ent.Phone)
        str = str.Replace(String.Format("%{0}_MOBILE%", prefix), ent.Mobile)

        Return str
    End Function

End Class
End Namespace
