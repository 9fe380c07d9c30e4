' Builds LIKE criteria from the email search form's address and description boxes, naming Email
' properties as strings. If SetEntityBase is called first, its stored path is put in front of each
' field name with a dot, so emails reached through another entity can be searched.
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Helpers
Imports MelraLin.Domain.Entities

Namespace UserControls.Search
Public Class EmailSearchControl
    ''' <summary>
    ''' Nothing until SetEntityBase runs, and read by every later GetCritirea call.
    ''' </summary>
    Private entityPrefix As String = Nothing
    Public Sub SetEntityBase(Of P, Q)(ByVal expr As Linq.Expressions.Expression(Of Func(Of P, Q)))
        entityPrefix = HelperLamda.GetLamdaExpressionString(Of P, Q)(expr)
    End Sub

    Public Function GetCritirea() As IList(Of Critirea)
        Dim criteria As New List(Of Critirea)

        Dim Prefix As String = Nothing
        ' Without SetEntityBase, Prefix stays Nothing, which concatenates as an empty string, so
        ' field names are the bare Email property strings.
        If entityPrefix IsNot Nothing Then
            Prefix = entityPrefix & "."
        End If

        If Not String.IsNullOrWhiteSpace(TxtEmail.Text) Then
            Dim EmailCrt As New Critirea(Of String)
            EmailCrt.Operator = Domain.Enums.Operators.LIKE
            EmailCrt.SingleValue = TxtEmail.Text
            EmailCrt.Field(Prefix & HelperLamda.GetLamdaExpressionString(Of Email, String)(Function(x) x.Email))
            criteria.Add(EmailCrt)
        End If

        If Not String.IsNullOrWhiteSpace(TxtDescription.Text) Then
            Dim DescriptionCrt As New Critirea(Of String)
            DescriptionCrt.Operator = Domain.Enums.Operators.LIKE
            DescriptionCrt.SingleValue = TxtDescription.Text
            DescriptionCrt.Field(Prefix & HelperLamda.GetLamdaExpressionString(Of Email, String)(Function(x) x.Description))
            criteria.Add(DescriptionCrt)
        End If
        Return criteria
    End Function


End Class
End Namespace
