' Builds the SQL pieces for loading contacts. These cover the [Contacts] row, a computed age, the
' default address, default e-mail, picture, tag and category maps, and the default job with its
' e-mail and company, with the company's own joins coming from CompanyQueryObject. Criterion field
' names written as entity paths are rewritten onto the join aliases or the [Contacts] foreign
' keys. FormatOrderBy supplies computed sort expressions for names, birthdays, presence flags and
' usage counts. The select list, join list, criterion mapping and order expressions share one set
' of aliases, so renaming one means renaming it in all four.
Imports MelraLin.Domain
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Query
Imports MelraLin.DAL.EntityDALs
Imports System.Text

Namespace QueryObjects
    Public Class ContactQueryObject
        Inherits BaseQueryObject(Of Contact)

#Region " Constructor "

        Public Sub New()
            Me.Tablename = "[Contacts]"
            Me.DAL = New ContactDAL
            Me.SortColumn(Function(x) x.Lastname)
        End Sub

#End Region

#Region " Base Overrides "

        Friend Overrides Function GetJoinSQL() As StringBuilder
            Dim query As New StringBuilder
            Dim companyQO As New CompanyQueryObject
            query.AppendLine("LEFT JOIN Addresses          AS [ContactDefaultAddress]        ON [Contacts].AddressId        = [ContactDefaultAddress].AddressId ")
            query.AppendLine("LEFT JOIN Emails             AS [ContactDefaultEmail]          ON [Contacts].EmailId          = [ContactDefaultEmail].EmailId ")
            query.AppendLine("LEFT JOIN Pictures           AS [ContactPicture]               ON [Contacts].PictureId        = [ContactPicture].PictureId ")
            query.AppendLine("LEFT JOIN ContactTagMap      AS [ContactTags]                  ON [Contacts].ContactId        = [ContactTags].ContactId ")
            query.AppendLine("LEFT JOIN ContactCategoryMap AS [ContactCategories]            ON [Contacts].ContactId        = [ContactCategories].ContactId ")
            ' The job is joined through [Contacts].JobId, so only the default job is loaded, and
            ' its e-mail and company hang off the ContactJob alias.
            query.AppendLine("LEFT JOIN Jobs               AS [ContactJob]                   ON [Contacts].JobId            = [ContactJob].JobId ")
            query.AppendLine("LEFT JOIN Emails             AS [ContactJobEmail]              ON [ContactJob].EmailId        = [ContactJobEmail].EmailId ")
            query.AppendLine("LEFT JOIN Companies          AS [ContactJobCompany]            ON [ContactJob].CompanyId      = [ContactJobCompany].CompanyId ")
            ' The CompanyDefaultAddress and CompanyDefaultEmail aliases used by the
            ' DefaultJob.Company paths below are not among the joins above, so they have to come
            ' from these appended company joins.
            query.Append(companyQO.GetJoinSQL("ContactJobCompany"))
            Return query
        End Function

        Friend Overrides Function GetSelectSQL() As StringBuilder
            Dim query As New StringBuilder
            Dim addressQO As New AddressQueryObject
            Dim emailQO As New EmailQueryObject
            Dim picQO As New PictureQueryObject
            Dim companyQO As New CompanyQueryObject

            query.Append("[Contacts].*")
            query.Append(", ")
            ' Age is the year difference minus 1 when today's month-day is still before the
            ' birthday's, since a SQLite comparison yields 0 or 1. For example, with 30 years
            ' between them and the birthday not yet reached this year, the result is 30 - 1 = 29.
            query.Append("(strftime('%Y', 'now') - strftime('%Y', [Contacts].Birthdate)) - (strftime('%m-%d', 'now') < strftime('%m-%d', [Contacts].Birthdate)) AS Age")
            query.Append(", ")
            query.Append(addressQO.GetSelectSQL("ContactDefaultAddress"))
            query.Append(", ")
            query.Append(emailQO.GetSelectSQL("ContactDefaultEmail"))
            query.Append(", ")
            query.Append(picQO.GetSelectSQL("ContactPicture"))
            query.Append(", ")
            query.Append("[ContactJob].*")
            query.Append(", ")
            query.Append(emailQO.GetSelectSQL("ContactJobEmail"))
            query.Append(", ")
            query.Append(companyQO.GetSelectSQL("ContactJobCompany"))
            Return query
        End Function


        ''' <summary>
        ''' Rewrites each criterion's field name in place. The tests run top to bottom and the first
        ''' match wins, so every longer path is tested before its shorter prefix.
        ''' "DefaultJob.Company.DefaultEmail.Id" must be caught before "DefaultJob.Company", and
        ''' that before "DefaultJob", or the wrong alias would be substituted.
        ''' </summary>
        Private Sub HandleOnCritireaAdded(ByVal sender As Object, ByRef e As CritireaFieldEventArgs) Handles MyBase.OnCritireaAdded

            If e.Field = "Id" Then
                e.Field = "[Contacts].ContactId"
            ElseIf e.Field = "Anniversary" Then
                ' Anniversary has no column of its own; it is read from Birthdate.
                e.Field = "[Contacts].Birthdate AS Anniversary"
            ElseIf e.Field = "Age" Then
                ' Age is the computed alias from GetSelectSQL, so it stays bare and is not
                ' prefixed with [Contacts].
                e.Field = "Age"
            ElseIf e.Field = "Initials" Then
                ' Initials are matched against the InitialsManual column.
                e.Field = "[Contacts].InitialsManual"
            ElseIf e.Field = "Tags" Then
                e.Field = e.Field.Replace("Tags", "ContactTags.TagId")
            ElseIf e.Field = "Categories" Then
                e.Field = e.Field.Replace("Categories", "ContactCategories.CategoryId")
            ElseIf e.Field.StartsWith("DefaultAddress.Id") Then
                e.Field = "[Contacts].AddressId"
            ElseIf e.Field.StartsWith("DefaultAddress") Then
                e.Field = e.Field.Replace("DefaultAddress", "ContactDefaultAddress")
            ElseIf e.Field.StartsWith("DefaultEmail.Id") Then
                e.Field = "[Contacts].EmailId"
            ElseIf e.Field.StartsWith("DefaultEmail") Then
                e.Field = e.Field.Replace("DefaultEmail", "ContactDefaultEmail")
            ElseIf e.Field.StartsWith("DefaultJob.Company.DefaultAddress.Id") Then
                ' For example, "DefaultJob.Company.DefaultAddress.City" fails this test and
                ' becomes "CompanyDefaultAddress.City" on the next one.
                e.Field = "CompanyDefaultAddress.AddressId"
            ElseIf e.Field.StartsWith("DefaultJob.Company.DefaultAddress") Then
                e.Field = e.Field.Replace("DefaultJob.Company.DefaultAddress", "CompanyDefaultAddress")
            ElseIf e.Field.StartsWith("DefaultJob.Company.DefaultEmail.Id") Then
                e.Field = "CompanyDefaultEmail.EmailId"
            ElseIf e.Field.StartsWith("DefaultJob.Company.DefaultEmail") Then
                e.Field = e.Field.Replace("DefaultJob.Company.DefaultEmail", "CompanyDefaultEmail")
            ElseIf e.Field.StartsWith("DefaultJob.Company.Id") Then
                e.Field = "ContactJobCompany.CompanyId"
            ElseIf e.Field.StartsWith("DefaultJob.Company") Then
                e.Field = e.Field.Replace("DefaultJob.Company", "ContactJobCompany")

            ElseIf e.Field.StartsWith("DefaultJob.Email.Id") Then
                e.Field = "ContactJobEmail.EmailId"
            ElseIf e.Field.StartsWith("DefaultJob.Email") Then
                e.Field = e.Field.Replace("DefaultJob.Email", "ContactJobEmail")
            ElseIf e.Field.StartsWith("DefaultJob.Id") Then
                e.Field = "ContactJob.JobId"
            ElseIf e.Field.StartsWith("DefaultJob") Then
                e.Field = e.Field.Replace("DefaultJob", "ContactJob")

            ElseIf e.Field.Contains("Picture.Id") Then
                e.Field = "[Contacts].PictureId"
            ElseIf e.Field.StartsWith("Picture") Then
                e.Field = e.Field.Replace("Picture", "ContactPicture")
            Else
                ' A field already turned into one of the join aliases (Contact..., Company...) is
                ' kept: a group's rules pass through here again on every query.
                If Not e.Field.StartsWith("[Contacts]") AndAlso Not e.Field.StartsWith("Contact") AndAlso Not e.Field.StartsWith("Company") Then
                    e.Field = "[Contacts]." & e.Field
                End If
            End If
        End Sub

        ''' <summary>
        ''' Builds the ORDER BY term from a field name already rewritten by the criterion handler,
        ''' with %ORDER% where the sort direction goes. Because EndsWith is used, the ".TimesUsed"
        ''' names are not caught by the shorter "ContactDefaultAddress" or "ContactDefaultEmail"
        ''' tests, which match only the bare alias.
        ''' </summary>
        Friend Overrides Function FormatOrderBy(ByVal f As String, ByVal sortOrder As System.ComponentModel.ListSortDirection) As String

            If f.EndsWith("Lastname") Then
                ' Ties on last name are broken by first name, both sorted in the same direction.
                Return "[Contacts].Lastname %ORDER%, [Contacts].Firstname %ORDER%"
            ElseIf f.EndsWith("Anniversary") Then
                ' Birthday order uses two keys. The first is 0 when the birthday's day of year is
                ' today or later and 1 when it has already passed; the second is the day of year.
                ' Ascending, birthdays still to come this year list first, soonest first, followed
                ' by those already past. For example, with today as day 100, days 120, 150 and 40
                ' sort as 120, 150, 40.
                Return "strftime('%j', [Contacts].Birthdate) < strftime('%j') %ORDER%, strftime('%j', [Contacts].Birthdate) %ORDER% "
            ElseIf f.EndsWith("CategoryId") Then
                ' No ordering term is produced for category fields.
                Return Nothing
            ElseIf f.EndsWith("ContactPicture") Then
                ' Presence flag: sorts by whether the contact has a picture at all.
                Return "ContactPicture.PictureId IS NOT NULL %ORDER%"
            ElseIf f.EndsWith("Comment") Then
                Return "[Contacts].Comment IS NOT NULL %ORDER%"
            ElseIf f.EndsWith("ContactDefaultAddress") Then
                Return "ContactDefaultAddress.AddressId IS NOT NULL %ORDER%"
            ElseIf f.EndsWith("ContactDefaultEmail") Then
                Return "ContactDefaultEmail.EmailId IS NOT NULL %ORDER%"
            ElseIf f.EndsWith("ContactDefaultAddress.TimesUsed") Then
                ' Usage count of an address is its rows in the contact and company address maps;
                ' for example 1 + 2 gives 3.
                Return "((SELECT count(*) FROM ContactAddressMap WHERE ContactDefaultAddress.AddressId = ContactAddressMap.AddressId ) + " & _
                "(SELECT count(*) FROM CompanyAddressMap WHERE ContactDefaultAddress.AddressId = CompanyAddressMap.AddressId )) %ORDER%"
            ElseIf f.EndsWith("CompanyDefaultAddress.TimesUsed") Then
                Return "((SELECT count(*) FROM ContactAddressMap WHERE CompanyDefaultAddress.AddressId = ContactAddressMap.AddressId ) + " & _
                "(SELECT count(*) FROM CompanyAddressMap WHERE CompanyDefaultAddress.AddressId = CompanyAddressMap.AddressId )) %ORDER%"
            ElseIf f.EndsWith("ContactDefaultEmail.TimesUsed") Then

                ' Usage count of an e-mail adds the contact map, company map and jobs rows that
                ' name it. The two cases below repeat this for the job e-mail alias and the
                ' company default e-mail alias.
                Return "((SELECT count(*) FROM ContactEmailMap WHERE ContactDefaultEmail.EmailId = ContactEmailMap.EmailId ) + " & _
                "(SELECT count(*) FROM CompanyEmailMap WHERE ContactDefaultEmail.EmailId = CompanyEmailMap.EmailId ) + " & _
                "(SELECT count(*) FROM Jobs WHERE ContactDefaultEmail.EmailId = Jobs.EmailId )) %ORDER%"

            ElseIf f.EndsWith("ContactJobEmail.TimesUsed") Then

                Return "((SELECT count(*) FROM ContactEmailMap WHERE ContactJobEmail.EmailId = ContactEmailMap.EmailId ) + " & _
                      "(SELECT count(*) FROM CompanyEmailMap WHERE ContactJobEmail.EmailId = CompanyEmailMap.EmailId ) + " & _
                      "(SELECT count(*) FROM Jobs WHERE ContactJobEmail.EmailId = Jobs.EmailId )) %ORDER%"

            ElseIf f.EndsWith("CompanyDefaultEmail.TimesUsed") Then

                Return "((SELECT count(*) FROM ContactEmailMap WHERE CompanyDefaultEmail.EmailId = ContactEmailMap.EmailId ) + " & _
                "(SELECT count(*) FROM CompanyEmailMap WHERE CompanyDefaultEmail.EmailId = CompanyEmailMap.EmailId ) + " & _
                "(SELECT count(*) FROM Jobs WHERE CompanyDefaultEmail.EmailId = Jobs.EmailId )) %ORDER%"

            Else
                Return MyBase.FormatOrderBy(f, sortOrder)
            End If
        End Function

#End Region

    End Class
End Namespace
