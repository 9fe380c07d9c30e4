' Maps one Word merge-field name to one job value. The names are prefix-built, such as JOB_TITLE,
' and any other name gives Nothing.
Imports MelraLin.Domain
Imports MelraLin.Domain.Entities

Namespace Processors.FieldMerge

Public Class JobToStringConvertor

    Private Const PREFIX_JOB As String = "JOB"

    Public Function ReplaceField(ByVal fieldName As String, ByVal ent As Domain.Entities.Job) As String
        Return ReplaceField(fieldName, ent, PREFIX_JOB)
    End Function
    ''' <summary>
    ''' With the prefix "JOB", "JOB_PHONE" returns Phone. Another prefix reuses the mapping for a
    ''' different field family, and an unmatched name returns Nothing, so the merge deletes that
    ''' field.
    ''' </summary>
    Public Function ReplaceField(ByVal fieldName As String, ByVal ent As Job, ByVal prefix As String) As String

        If fieldName = String.Format("{0}_TITLE", prefix) Then
            Return ent.Title
        ElseIf fieldName = String.Format("{0}_DEPARTMENT", prefix) Then
            Return ent.Department
        ElseIf fieldName = String.Format("{0}_DESCRIPTION", prefix) Then
            Return ent.Description
        ElseIf fieldName = String.Format("{0}_PHONE", prefix) Then
            Return ent.Phone
        ElseIf fieldName = String.Format("{0}_MOBILE", prefix) Then
            Return ent.Mobile
        Else
            Return Nothing
        End If

    End Function

End Class
End Namespace
