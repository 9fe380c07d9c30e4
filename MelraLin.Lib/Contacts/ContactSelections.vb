Option Strict On
Imports System.Data.SQLite
Imports MelraLin.Lib.Database

Namespace Contacts

    ''' <summary>
    ''' Each query comes as a pair. The XxxRaw method runs its SQL on the shared conn connection and
    ''' returns an open SQLiteDataReader. The plain method passes that reader to
    ''' convertToContactCollection, which reads it and closes it. A caller that uses a Raw method
    ''' directly owns the returned reader and must close it.
    ''' </summary>
    Public Class ContactSelections

        ''' <summary>
        ''' Maps each row to a Contact by column position, so the query must return the
        ''' melralin_contacts columns first and in table order. In the joined queries, SELECT *
        ''' lists melralin_contacts first because it leads the FROM clause, and any columns after
        ''' index 27 are ignored. A NULL column leaves the matching Contact field at its default
        ''' value.
        ''' </summary>
        Private Shared Function convertToContactCollection(ByVal reader As SQLiteDataReader) As ContactCollection

            Dim TmpColl As New ContactCollection

            Do While reader.Read

                Dim TMP As New Contact
                With TMP
                    ' The id is the only column read without a NULL check.
                    .m_ID = reader.GetInt32(0)
                    If Not reader.IsDBNull(1) Then .m_Firstname = reader.GetString(1)
                    If Not reader.IsDBNull(2) Then .m_Middlename = reader.GetString(2)
                    If Not reader.IsDBNull(3) Then .m_Lastname = reader.GetString(3)

                    If Not reader.IsDBNull(4) Then .m_Initials_Manual = reader.GetString(4)
                    If Not reader.IsDBNull(5) Then .m_Title = reader.GetString(5)

                    If Not reader.IsDBNull(6) Then .m_Birddate = reader.GetDateTime(6)

                    ' The stored integer is cast to Contact.Sexes without a range check, so an
                    ' unknown number becomes an unnamed enum value.
                    If Not reader.IsDBNull(7) Then .m_Sex = CType(reader.GetInt32(7), Contact.Sexes)

                    If Not reader.IsDBNull(8) Then .m_Nationality = reader.GetString(8)
                    If Not reader.IsDBNull(9) Then .m_Birdcountry = reader.GetString(9)
                    If Not reader.IsDBNull(10) Then .m_Birdplace = reader.GetString(10)
                    ' An Address is attached even when all six address columns are NULL, so every
                    ' loaded contact has a non-Nothing Address.
                    .Address = New MelraLin.Lib.Addresses.Address
                    If Not reader.IsDBNull(11) Then .Address.m_Street = reader.GetString(11)
                    If Not reader.IsDBNull(12) Then .Address.m_Number = reader.GetString(12)
                    If Not reader.IsDBNull(13) Then .Address.m_Postal = reader.GetString(13)
                    If Not reader.IsDBNull(14) Then .Address.m_City = reader.GetString(14)
                    If Not reader.IsDBNull(15) Then .Address.m_Region = reader.GetString(15)
                    If Not reader.IsDBNull(16) Then .Address.m_Country = reader.GetString(16)

                    If Not reader.IsDBNull(17) Then .m_Telephone1 = reader.GetString(17)
                    If Not reader.IsDBNull(18) Then .m_Telephone2 = reader.GetString(18)
                    If Not reader.IsDBNull(19) Then .m_Telephone3 = reader.GetString(19)
                    If Not reader.IsDBNull(20) Then .m_Fax = reader.GetString(20)
                    If Not reader.IsDBNull(21) Then .m_Email = reader.GetString(21)
                    If Not reader.IsDBNull(22) Then .m_Website = reader.GetString(22)
                    If Not reader.IsDBNull(23) Then .m_PictureId = reader.GetInt32(23)
                    If Not reader.IsDBNull(24) Then .m_Comments = reader.GetString(24)
                    ' Flags are stored as integers, and any non-zero value, including -1, reads as
                    ' True.
                    If Not reader.IsDBNull(25) Then .m_IsOnBirddayCalender = (reader.GetInt32(25) <> 0)
                    If Not reader.IsDBNull(26) Then .m_IsFavorite = (reader.GetInt32(26) <> 0)
                    If Not reader.IsDBNull(27) Then .m_LastEdited = reader.GetDateTime(27)
                End With

                TmpColl.Add(TMP)
            Loop
            ' Closing here releases the reader handed over by the Raw method, so that reader
            ' cannot be used again afterwards.
            reader.Close()

            Return TmpColl

        End Function

        Public Shared Function selectContactCount() As Integer

            Dim cmd As New SQLiteCommand("SELECT count(contact_id) FROM melralin_contacts", conn)

            ' SQLite returns count() as a 64-bit value, which CType narrows to Integer.
            Return CType(cmd.ExecuteScalar(), Integer)
        End Function

        Public Shared Function selectAll() As ContactCollection
            Return convertToContactCollection(selectAllRaw)
        End Function

        Public Shared Function selectAllRaw() As SQLiteDataReader

            ' Ordering by lower() makes the sort case-insensitive, so 'abc' and 'ABC' sort
            ' together; the first name breaks ties between equal last names.
            Dim cmd As New SQLiteCommand("SELECT * FROM melralin_contacts ORDER BY lower(basis_lastname),lower(basis_firstname)", conn)
            Dim reader As SQLiteDataReader = cmd.ExecuteReader()
            Return reader

        End Function

        Public Shared Function selectContactsByFavorites() As ContactCollection
            Return convertToContactCollection(selectContactsByFavoritesRaw)
        End Function

        Public Shared Function selectContactsByFavoritesRaw() As SQLiteDataReader

            ' Matches only rows where bool_favorite is exactly -1.
            Dim cmd As New SQLiteCommand("SELECT * FROM melralin_contacts WHERE bool_favorite = -1 ORDER BY lower(basis_lastname),lower(basis_firstname)", conn)
            Dim reader As SQLiteDataReader = cmd.ExecuteReader()
            Return reader

        End Function

        Public Shared Function selectContact(ByVal id As Int32) As Contact

            ' Returns the first row read, or Nothing when no contact has that id.
            Dim TmpColl As ContactCollection = convertToContactCollection(selectContactRaw(id))

            If TmpColl.Count = 0 Then
                Return Nothing
            Else
                Return TmpColl(0)
            End If

        End Function

        Public Shared Function selectContact(ByVal ids As List(Of Int32)) As ContactCollection

            ' An empty list returns Nothing rather than an empty collection, so callers must check
            ' for Nothing. It also keeps the Nothing reader from selectContactRaw away from
            ' convertToContactCollection.
            If ids.Count = 0 Then
                Return Nothing
            End If

            Return convertToContactCollection(selectContactRaw(ids))

        End Function

        Public Shared Function selectContactRaw(ByVal id As Int32) As SQLiteDataReader

            Dim cmd As New SQLiteCommand(String.Format("SELECT * FROM melralin_contacts WHERE contact_id = '{0}' ORDER BY lower(basis_lastname),lower(basis_firstname)", id), conn)
            Dim reader As SQLiteDataReader = cmd.ExecuteReader()
            Return reader

        End Function

        Public Shared Function selectContactRaw(ByVal ids As List(Of Int32)) As SQLiteDataReader

            ' An empty list returns Nothing, so no WHERE clause is ever built from an empty id
            ' set.
            If ids.Count = 0 Then
                Return Nothing
            End If

            ' QueryFunctions.makeInClause builds the whole contact_id condition from the list, and
            ' that condition sits directly after WHERE.
            Dim cmd As New SQLiteCommand( _
                 String.Format("SELECT * FROM melralin_contacts WHERE {0} ORDER BY lower(basis_lastname),lower(basis_firstname)", _
                               QueryFunctions.makeInClause("contact_id", ids)), conn)

            Dim reader As SQLiteDataReader = cmd.ExecuteReader()
            Return reader

        End Function

        Public Shared Function selectContactsByBirdday(ByVal AddDays As Integer) As ContactCollection
            Return convertToContactCollection(selectContactsByBirddateRaw(AddDays))
        End Function

        Public Shared Function selectContactsByBirddateRaw(ByVal AddDays As Integer) As SQLiteDataReader

            ' Looks ahead at most 30 days; a larger value throws InvalidOperationException before
            ' any SQL is built.
            If AddDays > 30 Then Throw New InvalidOperationException

            Dim Now, AddDate As Date
            Now = Date.Now
            AddDate = Date.Now.AddDays(AddDays)

            ' Turns the stored birth date into a month-day number. The dashes are removed and
            ' characters 5 to 8 are taken, so the text '1980-03-14' becomes '19800314', then
            ' '0314', and finally the integer 314.
            Const numbers_stripped_month As String = "CAST(substr(REPLACE(basis_birddate,'-',''),5,4) AS INTEGER)"

            Dim where As String

            ' When the window crosses New Year, the range is split in two. On 25 December with
            ' AddDays 10, lowest is 1225 and highest is 104, so the clause matches 1225–1231 or
            ' 101–104. A single BETWEEN 1225 AND 104 would match nothing.
            If AddDate.Year <> Now.Year Then
                where = " WHERE " + numbers_stripped_month + " BETWEEN @lowest_date AND 1231 " + _
                        "OR " + _
                        numbers_stripped_month + " BETWEEN 0101 AND @highest_date "
            Else
                ' Within one year a single range is enough; 3 March plus 7 days gives BETWEEN 303
                ' AND 310.
                where = " WHERE " + numbers_stripped_month + " BETWEEN @lowest_date AND @highest_date "
            End If

            ' Rows are sorted by the stored birth date with its year included, not by which
            ' birthday comes first in the window.
            Dim cmd As New SQLiteCommand( _
                  "SELECT * FROM melralin_contacts " + where + "ORDER BY basis_birddate", conn)
            ' The MMdd text is parsed to Integer so its leading zero drops, matching the integer
            ' that numbers_stripped_month produces ('0314' becomes 314).
            cmd.Parameters.Add("@lowest_date", Data.DbType.Int32).Value = CType(Now.ToString("MMdd"), Integer)
            cmd.Parameters.Add("@highest_date", Data.DbType.Int32).Value = CType(AddDate.ToString("MMdd"), Integer)

            Dim reader As SQLiteDataReader = cmd.ExecuteReader()
            Return reader

        End Function

        Public Shared Function selectContactsByBirddateRange(ByVal startDate As Date, ByVal endDate As Date) As ContactCollection
            Return convertToContactCollection(selectContactsByBirddateRangeRaw(startDate, endDate))
        End Function

        Public Shared Function selectContactsByBirddateRangeRaw(ByVal startDate As Date, ByVal endDate As Date) As SQLiteDataReader

            ' strftime rewrites every birth date to the year 2000, so only month and day are
            ' compared.
            Dim range As String = "strftime('2000-%m-%d',basis_birddate) BETWEEN DATE(@startDate) AND DATE(@endDate)"
            ' Month*100+Day compares the two dates while ignoring the year. When the start falls
            ' later in the year than the end, the range wraps over New Year. For 20 December to 10
            ' January, 1220 > 110, so rows on or after 2000-12-20 or on or before 2000-01-10
            ' match.
            If startDate.Month * 100 + startDate.Day > endDate.Month * 100 + endDate.Day Then
                range = "(strftime('2000-%m-%d',basis_birddate) >= DATE(@startDate) OR strftime('2000-%m-%d',basis_birddate) <= DATE(@endDate))"
            End If

            ' NULL birth dates are excluded explicitly. There is no ORDER BY, so the row order is
            ' whatever SQLite returns.
            Dim cmd As New SQLiteCommand("SELECT * FROM melralin_contacts WHERE basis_birddate IS NOT NULL AND " + range, conn)

            Dim tmp As Date
            ' Both parameters are moved to the year 2000 to match the rewritten column. New
            ' Date(2000, 2, 29) is valid because 2000 is a leap year, so a 29 February bound does
            ' not throw.
            tmp = New Date(2000, startDate.Month, startDate.Day)
            cmd.Parameters.Add("@startDate", Data.DbType.Date).Value = tmp

            tmp = New Date(2000, endDate.Month, endDate.Day)
            cmd.Parameters.Add("@endDate", Data.DbType.Date).Value = tmp

            Dim reader As SQLiteDataReader = cmd.ExecuteReader()
            Return reader

        End Function

        Public Shared Function selectContactsByGroup(ByVal groupId As Int32) As ContactCollection
            Return convertToContactCollection(selectContactsByGroupRaw(groupId))
        End Function

        Public Shared Function selectContactsByGroupRaw(ByVal groupId As Int32) As SQLiteDataReader

            ' binding_type=0 equals GroupFunctions.groupTypes.Contacts, so only the group's
            ' contact bindings are joined.
            Dim cmd As New SQLiteCommand( _
                                         "SELECT * FROM melralin_contacts JOIN melralin_group_bindings ON " + _
                                         "melralin_contacts.contact_id = melralin_group_bindings.member_id " + _
                                         "WHERE melralin_group_bindings.group_id=@groupId AND binding_type=0 " + _
                                         "ORDER BY lower(basis_lastname),lower(basis_firstname)", conn)

            cmd.Parameters.Add("@groupId", Data.DbType.Int32).Value = groupId

            Dim reader As SQLiteDataReader = cmd.ExecuteReader()
            Return reader

        End Function

        Public Shared Function selectContactByGroups(ByVal groupIds As List(Of Int32)) As ContactCollection
            ' An empty list returns Nothing rather than an empty collection.
            If groupIds.Count = 0 Then
                Return Nothing
            End If

            Return convertToContactCollection(selectContactByGroupsRaw(groupIds))
        End Function

        Public Shared Function selectContactByGroupsRaw(ByVal groupIds As List(Of Int32)) As SQLiteDataReader

            If groupIds.Count = 0 Then
                Return Nothing
            End If

            ' A contact bound to several of the listed groups produces one joined row per group,
            ' and GROUP BY contact_id folds these into a single row.
            Dim cmd As New SQLiteCommand( _
                                         "SELECT * FROM melralin_contacts JOIN melralin_group_bindings ON " + _
                                         "melralin_contacts.contact_id = melralin_group_bindings.member_id " + _
                                         "WHERE " + QueryFunctions.makeInClause("melralin_group_bindings.group_id", groupIds) + " AND melralin_group_bindings.binding_type=0 " + _
                                         "GROUP BY melralin_contacts.contact_id " + _
                                         "ORDER BY lower(basis_lastname),lower(basis_firstname)", conn)
            Dim reader As SQLiteDataReader = cmd.ExecuteReader()
            Return reader

        End Function

        Public Shared Function selectContactsByCustom(ByVal WhereClause As String) As ContactCollection
            Return convertToContactCollection(selectContactsByCustomRaw(WhereClause))
        End Function

        Public Shared Function selectContactsByCustomRaw(ByVal WhereClause As String) As SQLiteDataReader

            ' WhereClause is inserted as given, so it must carry the WHERE keyword itself; an
            ' empty string selects every contact.
            Dim cmd As New SQLiteCommand( _
                      "SELECT * FROM melralin_contacts " + WhereClause + " ORDER BY lower(basis_lastname),lower(basis_firstname)", conn)

            Dim reader As SQLiteDataReader = cmd.ExecuteReader()
            Return reader

        End Function

        ''' <summary>
        ''' The Picture overloads use only the picture's m_ID.
        ''' </summary>
        Public Shared Function selectContactsByPicture(ByVal objPicture As Pictures.Picture) As ContactCollection
            Return convertToContactCollection(selectContactsByPictureRaw(objPicture.m_ID))
        End Function

        Public Shared Function selectContactsByPicture(ByVal pictureId As Int32) As ContactCollection
            Return convertToContactCollection(selectContactsByPictureRaw(pictureId))
        End Function

        Public Shared Function selectContactsByPictureRaw(ByVal objPicture As Pictures.Picture) As SQLiteDataReader
            Return selectContactsByPictureRaw(objPicture.m_ID)
        End Function

        Public Shared Function selectContactsByPictureRaw(ByVal pictureId As Int32) As SQLiteDataReader

            Dim cmd As New SQLiteCommand("SELECT * FROM melralin_contacts WHERE picture_id=@picture_id ORDER BY lower(basis_lastname),lower(basis_firstname)", conn)
            cmd.Parameters.Add("@picture_id", Data.DbType.Int32).Value = pictureId

            Dim reader As SQLiteDataReader = cmd.ExecuteReader
            Return reader

        End Function

        Public Shared Function selectContactsByReport(ByVal reportId As Int32) As ContactCollection
            Return convertToContactCollection(selectContactsByReportRaw(reportId))
        End Function

        Public Shared Function selectContactsByReportRaw(ByVal reportId As Int32) As SQLiteDataReader
            Dim cmd As SQLiteCommand
            Dim reader As SQLiteDataReader
            ' The report builds its own SQLiteCommand, which is attached to the shared connection
            ' here before it runs. Its result must start with the melralin_contacts columns in
            ' table order for convertToContactCollection to read it.
            cmd = Reporting.ReportSelections.selectReport(reportId).getSqlCommand(Nothing)
            cmd.Connection = conn
            reader = cmd.ExecuteReader

            Return reader

        End Function

        Public Shared Function selectContactsByCompany(ByVal ObjCompany As Companies.Company) As ContactCollection
            Return convertToContactCollection(selectContactsByCompanyRaw(ObjCompany.getId))
        End Function

        Public Shared Function selectContactsByCompany(ByVal companyId As Int32) As ContactCollection
            Return convertToContactCollection(selectContactsByCompanyRaw(companyId))
        End Function

        Public Shared Function selectContactsByCompanyRaw(ByVal ObjCompany As Companies.Company) As SQLiteDataReader
            Return selectContactsByCompanyRaw(ObjCompany.getId)
        End Function

        Public Shared Function selectContactsByCompanyRaw(ByVal companyId As Int32) As SQLiteDataReader
            Dim cmd As SQLiteCommand
            Dim reader As SQLiteDataReader

            ' Alias A binds each contact to its companies, and alias B resolves those companies.
            ' The WHERE clause filters on the second, unaliased bindings join on B.company_id, so
            ' a contact qualifies when it is bound to the given company. That join repeats the
            ' contact once per binding of the company, and GROUP BY contact_id collapses the
            ' repeats.
            cmd = New SQLiteCommand( _
            "SELECT * FROM melralin_contacts " + _
            "LEFT JOIN melralin_company_bindings A ON A.contact_id=melralin_contacts.contact_id " + _
            "LEFT JOIN melralin_companies B ON A.company_id=B.company_id INNER JOIN melralin_company_bindings ON B.company_id = melralin_company_bindings.company_id " + _
            "WHERE melralin_company_bindings.company_id = @company_id " + _
            "GROUP BY melralin_contacts.contact_id " + _
            "ORDER BY lower(basis_lastname),lower(basis_firstname)", conn)

            cmd.Parameters.Add("@company_id", Data.DbType.Int32).Value = companyId
            reader = cmd.ExecuteReader()
            Return reader

        End Function

    End Class

End Namespace
