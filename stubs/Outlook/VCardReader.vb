' Part of the Outlook stand-in (see Application.vb): turns vCard text (versions 2.1 to 4.0) into
' contact items.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions

Friend Class VCardReader

    ''' <summary>
    ''' One contact item for every BEGIN:VCARD ... END:VCARD block of the text.
    ''' </summary>
    Public Shared Function Read(ByVal text As String) As List(Of ContactItem)
        Dim result As New List(Of ContactItem)
        Dim item As ContactItem = Nothing
        ' Folded lines go on after a line break with a space or a tab.
        Dim lines As String() = Regex.Replace(text, "\r?\n[ \t]", "").Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)

        For Each line As String In lines
            Dim colon As Integer = line.IndexOf(":"c)
            If colon < 0 Then Continue For
            Dim params As String() = line.Substring(0, colon).Split(";"c)
            Dim name As String = params(0).Substring(params(0).IndexOf("."c) + 1).ToUpperInvariant()
            Dim value As String = line.Substring(colon + 1)
            Dim types As New List(Of String)
            For Each p As String In params.Skip(1)
                Dim v As String = If(p.Contains("="), If(p.StartsWith("TYPE=", StringComparison.OrdinalIgnoreCase), p.Substring(5), Nothing), p)
                If v IsNot Nothing Then types.AddRange(v.ToUpperInvariant().Split(","c))
            Next

            If name = "BEGIN" AndAlso value.Trim().ToUpperInvariant() = "VCARD" Then
                item = New ContactItem
            ElseIf name = "END" AndAlso item IsNot Nothing Then
                result.Add(item)
                item = Nothing
            ElseIf item IsNot Nothing Then
                Apply(item, name, types, value)
            End If
        Next
        Return result
    End Function

    Private Shared Sub Apply(ByVal item As ContactItem, ByVal name As String, ByVal types As List(Of String), ByVal value As String)
        Dim parts As String() = Split(value)
        Select Case name
            Case "N"
                item.LastName = Part(parts, 0)
                item.FirstName = Part(parts, 1)
                item.MiddleName = Part(parts, 2)
                item.Title = Part(parts, 3)
            Case "FN"
                ' Outlook has a FullName field that this stub lacks; FN only fills LastName when
                ' no earlier N line set a first or last name.
                If item.LastName Is Nothing AndAlso item.FirstName Is Nothing Then item.LastName = Unescape(value)
            Case "BDAY"
                Dim digits As String = value.Replace("-", "")
                Dim birthday As Date
                ' Without a usable birthday the value stays Date.MinValue, unlike Outlook, which
                ' shows an unset date as a far-future placeholder.
                If digits.Length >= 8 AndAlso Date.TryParseExact(digits.Substring(0, 8), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, birthday) Then item.Birthday = birthday
            Case "GENDER", "X-GENDER"
                Select Case Part(parts, 0).ToUpperInvariant()
                    Case "M", "MALE" : item.Gender = OlGender.olMale
                    Case "F", "FEMALE" : item.Gender = OlGender.olFemale
                End Select
            Case "EMAIL"
                If item.Email1Address Is Nothing Then
                    item.Email1Address = Unescape(value)
                ElseIf item.Email2Address Is Nothing Then
                    item.Email2Address = Unescape(value)
                ElseIf item.Email3Address Is Nothing Then
                    item.Email3Address = Unescape(value)
                End If
            Case "TEL"
                Dim number As String = Unescape(value)
                If types.Contains("CELL") Then
                    If item.MobileTelephoneNumber Is Nothing Then item.MobileTelephoneNumber = number
                ElseIf types.Contains("FAX") Then
                    ' Work faxes land here too, as this stub has no BusinessFaxNumber, which
                    ' Outlook's contact item does.
                    If item.HomeFaxNumber Is Nothing Then item.HomeFaxNumber = number
                ElseIf types.Contains("WORK") Then
                    If item.BusinessTelephoneNumber Is Nothing Then item.BusinessTelephoneNumber = number
                ElseIf item.HomeTelephoneNumber Is Nothing Then
                    item.HomeTelephoneNumber = number
                End If
            Case "ADR"
                ' The home address, or the first one when none is marked as home.
                If Not types.Contains("WORK") AndAlso (item.HomeAddressStreet Is Nothing OrElse types.Contains("HOME")) Then
                    item.HomeAddressStreet = Part(parts, 2)
                    item.HomeAddressCity = Part(parts, 3)
                    item.HomeAddressState = Part(parts, 4)
                    item.HomeAddressPostalCode = Part(parts, 5)
                    item.HomeAddressCountry = Part(parts, 6)
                End If
            Case "ORG"
                item.CompanyName = Part(parts, 0)
                item.Department = Part(parts, 1)
            Case "TITLE"
                item.JobTitle = Unescape(value)
            Case "URL"
                item.WebPage = Unescape(value)
            Case "IMPP"
                item.IMAddress = Unescape(value)
            Case "NOTE"
                item.Body = Unescape(value)
        End Select
    End Sub

    ''' <summary>
    ''' The components of a structured value, split at every semicolon that is not escaped.
    ''' </summary>
    Private Shared Function Split(ByVal value As String) As String()
        Return Regex.Split(value, "(?<!\\);").Select(Function(x) Unescape(x)).ToArray()
    End Function

    Private Shared Function Part(ByVal parts As String(), ByVal index As Integer) As String
        If index >= parts.Length OrElse parts(index).Length = 0 Then Return Nothing
        Return parts(index)
    End Function

    Private Shared Function Unescape(ByVal value As String) As String
        Return Regex.Replace(value, "\\(.)", Function(m) If(m.Groups(1).Value.ToUpperInvariant() = "N", vbCrLf, m.Groups(1).Value))
    End Function

End Class
