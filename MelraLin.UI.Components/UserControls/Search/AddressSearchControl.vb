' Turns the filled-in address boxes into a list of LIKE criteria, one for each box that holds
' text, with the box's text as the value. Each criterion targets an Address member. SetEntityBase
' can store a lambda's path string first. GetCritirea then puts that string and a dot before every
' field path, so the same control can search an address reached through another entity. Calling
' SetEntityBase after GetCritirea does not change a list that was already returned.
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums
Imports MelraLin.UI.Common.CountryInfo.Helpers
Imports MelraLin.Domain.Helpers.HelperLamda
Imports MelraLin.Domain.Helpers


Namespace UserControls.Search
Public Class AddressSearchControl
    ''' <summary>
    ''' Nothing means no prefix, and the Address field paths are used as they are.
    ''' </summary>
    Dim entityPrefix As String = Nothing


    ''' <summary>
    ''' Only the string from GetLamdaExpressionString is stored, and a later call replaces the
    ''' earlier prefix.
    ''' </summary>
    Public Sub SetEntityBase(Of P, Q)(ByVal expr As System.Linq.Expressions.Expression(Of System.Func(Of P, Q)))
        Me.entityPrefix = GetLamdaExpressionString(expr)
    End Sub

    Public Function GetCritirea() As IList(Of Critirea)
        Dim result = New List(Of Critirea)

        Dim prfixString As String = Nothing
        ' When there is no prefix, prfixString stays Nothing. VB string concatenation treats
        ' Nothing as an empty string, so the field path is just the Address member path.
        If Not (entityPrefix Is Nothing) Then
            prfixString = entityPrefix + "."
        End If

        ' Boxes that are blank or hold only whitespace add no criterion, so all-empty boxes return
        ' an empty list.
        If Not String.IsNullOrWhiteSpace(TxtStreet.Text) Then
            Dim c = New Critirea(Of String)
            c.Operator = Operators.LIKE
            c.SingleValue = TxtStreet.Text

            c.Field(prfixString + GetLamdaExpressionString(Of Address, String)(Function(x) x.Street))
            result.Add(c)
        End If
        If Not String.IsNullOrWhiteSpace(TxtNumber.Text) Then
            Dim c = New Critirea(Of String)
            c.Operator = Operators.LIKE
            c.SingleValue = TxtNumber.Text

            c.Field(prfixString + GetLamdaExpressionString(Of Address, String)(Function(x) x.Number))
            result.Add(c)
        End If

        If Not String.IsNullOrWhiteSpace(TxtPostal.Text) Then
            Dim c = New Critirea(Of String)
            c.Operator = Operators.LIKE
            c.SingleValue = TxtPostal.Text

            c.Field(prfixString + GetLamdaExpressionString(Of Address, String)(Function(x) x.Postal))
            result.Add(c)
        End If
        If Not String.IsNullOrWhiteSpace(TxtCity.Text) Then
            Dim c = New Critirea(Of String)
            c.Operator = Operators.LIKE
            c.SingleValue = TxtCity.Text

            c.Field(prfixString + GetLamdaExpressionString(Of Address, String)(Function(x) x.City))
            result.Add(c)
        End If
        If Not String.IsNullOrWhiteSpace(TxtRegion.Text) Then
            Dim c = New Critirea(Of String)
            c.Operator = Operators.LIKE
            c.SingleValue = TxtRegion.Text

            c.Field(prfixString + GetLamdaExpressionString(Of Address, String)(Function(x) x.Region))
            result.Add(c)
        End If
        If Not String.IsNullOrWhiteSpace(TxtPostOffice.Text) Then
            Dim c = New Critirea(Of String)
            c.Operator = Operators.LIKE
            c.SingleValue = TxtPostOffice.Text

            c.Field(prfixString + GetLamdaExpressionString(Of Address, String)(Function(x) x.PostOffice))
            result.Add(c)
        End If
        If Not String.IsNullOrWhiteSpace(CmbCountry.Text) Then
            Dim c = New Critirea(Of String)
            c.Operator = Operators.LIKE
            ' The country box shows a country, but the criterion matches a code from
            ' CountryHelper.GetCodeByCountry against the Country field.
            c.SingleValue = CountryHelper.GetCodeByCountry(CmbCountry.Text)

            c.Field(prfixString + GetLamdaExpressionString(Of Address, String)(Function(x) x.Country))
            result.Add(c)
        End If

        Return result
    End Function
End Class
End Namespace
