' Turns the contact search form's name boxes into query criteria, each non-blank first, middle or
' last name box adding a LIKE criterion on the matching Contact property. An empty form yields an
' empty list.
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Entities

Namespace UserControls.Search
Public Class ContactSearchControl
    Public Function GetCritirea() As IList(Of Critirea)
        Dim criteria As New List(Of Critirea)

        ' Whitespace-only input counts as blank and is skipped, but non-blank text is not trimmed,
        ' so leading or trailing spaces reach the LIKE value.
        If Not String.IsNullOrWhiteSpace(TxtFirstname.Text) Then
            Dim FirstNameCrt As New Critirea(Of String)
            FirstNameCrt.Operator = Domain.Enums.Operators.LIKE
            FirstNameCrt.SingleValue = TxtFirstname.Text
            ' Field takes a lambda here, so the criterion names the Contact property through an
            ' expression.
            FirstNameCrt.Field(Of Contact, String)(Function(x) x.Firstname)
            criteria.Add(FirstNameCrt)
        End If

        If Not String.IsNullOrWhiteSpace(TxtMiddlename.Text) Then
            Dim MiddleNameCrt As New Critirea(Of String)
            MiddleNameCrt.Operator = Domain.Enums.Operators.LIKE
            MiddleNameCrt.SingleValue = TxtMiddlename.Text
            MiddleNameCrt.Field(Of Contact, String)(Function(x) x.Middlename)
            criteria.Add(MiddleNameCrt)
        End If

        If Not String.IsNullOrWhiteSpace(Txtlastname.Text) Then
            Dim LastNameCrt As New Critirea(Of String)
            LastNameCrt.Operator = Domain.Enums.Operators.LIKE
            LastNameCrt.SingleValue = Txtlastname.Text
            LastNameCrt.Field(Of Contact, String)(Function(x) x.Lastname)
            criteria.Add(LastNameCrt)
        End If

        Return criteria
    End Function

End Class
End Namespace
