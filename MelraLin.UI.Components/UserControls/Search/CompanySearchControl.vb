' Builds LIKE criteria on Company's Name and Branche from the two text boxes, skipping boxes that
' are blank or whitespace. Unlike the address control, it takes no path prefix and sets each field
' through the generic Field overload.
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums

Namespace UserControls.Search
Public Class CompanySearchControl


    Public Function GetCritirea() As IList(Of Critirea)
        Dim result = New List(Of Critirea)

        If Not String.IsNullOrWhiteSpace(TxtName.Text) Then
            Dim c = New Critirea(Of String)
            c.Operator = Operators.LIKE
            c.SingleValue = TxtName.Text

            c.Field(Of Company, String)(Function(x) x.Name)
            result.Add(c)
        End If

        If Not String.IsNullOrWhiteSpace(TxtBranche.Text) Then
            Dim c = New Critirea(Of String)
            c.Operator = Operators.LIKE
            c.SingleValue = TxtBranche.Text

            c.Field(Of Company, String)(Function(x) x.Branche)
            result.Add(c)
        End If


        ' If both boxes are blank, this list is empty.
        Return result
    End Function
End Class
End Namespace
