Imports System.Data.SQLite
Imports MelraLin.Lib.Database
Imports MelraLin.Lib.Contacts

Namespace Companies
    ''' <summary>
    ''' klasse med funktioner der udelukkende benyttes til selections
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CompanySelections

#Region "private"

        ''' <summary>
        ''' omskriver data reader til en company collection
        ''' </summary>
        ''' <param name="reader">indeholder data der skal konverteres</param>
        ''' <returns>strongly typed company collection</returns>
        ''' <remarks></remarks>
        Private Shared Function convertToCompanyCollection(ByVal reader As SQLiteDataReader) As CompanyCollection

            ' Reads every remaining row of the reader into Company objects. Columns are read by
            ' position, so the SELECT * column order of melralin_companies, and of the joined
            ' bindings table, must stay as it is. Adding or reordering columns shifts every index
            ' below.
            Dim objList As New CompanyCollection

            While reader.Read()

                Dim objCompany As New Company

                With objCompany

                    ' Column 0 is read without a NULL check, so every row must carry a company_id.
                    .m_Id = reader.GetInt32(0)

                    If Not reader.IsDBNull(1) Then
                        .m_Name = reader.GetString(1)
                    End If

                    If Not reader.IsDBNull(2) Then
                        .m_Discription = reader.GetString(2)
                    End If

                    ' Branche sits at position 15, after the favourite flag, even though it is
                    ' assigned earlier here.
                    If Not reader.IsDBNull(15) Then
                        .Branche = reader.GetString(15)
                    End If

                    If Not reader.IsDBNull(3) Then
                        .Address.m_Number = reader.GetString(3)
                    End If

                    If Not reader.IsDBNull(4) Then
                        .Address.m_Street = reader.GetString(4)
                    End If

                    If Not reader.IsDBNull(5) Then
                        .Address.m_Postal = reader.GetString(5)
                    End If

                    If Not reader.IsDBNull(6) Then
                        .Address.m_City = reader.GetString(6)
                    End If

                    If Not reader.IsDBNull(7) Then
                        .Address.m_Region = reader.GetString(7)
                    End If

                    If Not reader.IsDBNull(8) Then
                        .Address.m_Country = reader.GetString(8)
                    End If

                    If Not reader.IsDBNull(9) Then
                        .Address.m_PostOffice = reader.GetString(9)
                    End If

                    If Not reader.IsDBNull(10) Then
                        .m_Telephone = reader.GetString(10)
                    End If

                    If Not reader.IsDBNull(11) Then
                        .m_Email = reader.GetString(11)
                    End If

                    If Not reader.IsDBNull(12) Then
                        .m_Website = reader.GetString(12)
                    End If

                    If Not reader.IsDBNull(13) Then
                        .m_Fax = reader.GetString(13)
                    End If

                    If Not reader.IsDBNull(14) Then
                        ' The stored value is -1 for a favourite and 0 otherwise, as written by
                        ' saveCompany and clearFavorites.
                        .m_IsFavorite = reader.GetInt32(14)
                    End If


                    ' Positions 18 to 21 are read for every reader, joined or not. Every query
                    ' passed here must therefore return at least 22 columns. In the contact joins
                    ' these positions hold the binding's occupation, department, phone and e-mail.
                    If Not reader.IsDBNull(18) Then
                        .m_binding_Occupation = reader.GetString(18)
                    End If

                    If Not reader.IsDBNull(19) Then
                        .m_binding_Department = reader.GetString(19)
                    End If

                    If Not reader.IsDBNull(20) Then
                        .m_binding_Phone = reader.GetString(20)
                    End If

                    If Not reader.IsDBNull(21) Then
                        .m_binding_Email = reader.GetString(21)
                    End If

                End With

                objList.Add(objCompany)


            End While

            reader.Close()

            Return objList
        End Function

#End Region

#Region "CommonSelections"

#Region "Count"

        ''' <summary>
        ''' tæller antal virksomheder
        ''' </summary>
        ''' <returns>antal virksomheder</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompanyCount() As Integer

            Dim sqlcom As New SQLiteCommand("SELECT count(company_id) FROM melralin_companies", Connection.conn)
            ' ExecuteScalar returns a 64-bit count, which is narrowed to Integer on assignment.
            Dim Number As Integer = sqlcom.ExecuteScalar
            Return Number

        End Function

        ''' <summary>
        ''' tæller antal medlmmer på en company
        ''' </summary>
        ''' <param name="objCompany">company der tælles</param>
        ''' <returns>antal kontakter</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompanyMembersCount(ByVal objCompany As Company) As Integer

            Return selectCompanyMembersCount(objCompany.m_Id)

        End Function

        ''' <summary>
        ''' tæller antal medlmmer på en company
        ''' </summary>
        ''' <param name="companyId">Id på company</param>
        ''' <returns>antal kontakter</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompanyMembersCount(ByVal companyId As Integer) As Integer

            ' Counts binding rows, so it gives the number of contacts linked to the company.
            Dim sqlcom As New SQLiteCommand("SELECT count(company_id) FROM melralin_company_bindings WHERE company_id=@company_id", Connection.conn)
            sqlcom.Parameters.Add("@company_id", DbType.Int32).Value = companyId
            Dim Number As Integer = sqlcom.ExecuteScalar
            Return Number

        End Function

#End Region

#Region "Select"

        ''' <summary>
        ''' henter alle virksomheder
        ''' </summary>
        ''' <returns>et strongly typed listeobjekt med alle virksomheder</returns>
        ''' <remarks></remarks>
        Public Shared Function selectAll() As CompanyCollection
            Return convertToCompanyCollection(selectAllRaw)
        End Function

        ''' <summary>
        ''' selecter alle virksomheder
        ''' </summary>
        ''' <returns>dataReader med alle data</returns>
        ''' <remarks></remarks>
        Public Shared Function selectAllRaw() As SQLiteDataReader

            ' Sorting on lower(company_name) makes the order ignore case for ASCII letters;
            ' SQLite's lower() leaves other letters unchanged.
            Dim sqlcom As New SQLiteCommand("SELECT * FROM melralin_companies ORDER BY lower(company_name)", Connection.conn)
            Dim reader As SQLiteDataReader = sqlcom.ExecuteReader()

            ' The reader is returned open, and the caller owns it.
            Return reader

        End Function

        ''' <summary>
        ''' selecter en virksomhed
        ''' </summary>
        ''' <param name="id">Id på en company</param>
        ''' <returns>en company</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompany(ByVal id As Integer) As Company
            ' Returns Nothing when the id has no row. Otherwise the first row is returned.
            Dim list As CompanyCollection = convertToCompanyCollection(selectCompanyRaw(id))

            If list.Count = 0 Then
                Return Nothing
            End If

            Return list.Item(0)
        End Function

        ''' <summary>
        ''' Selectere virksomheder udfra en liste med id'er
        ''' </summary>
        ''' <param name="ids">liste med id'er</param>
        ''' <returns>En collections med virksomheder</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompany(ByVal ids As List(Of Integer)) As CompanyCollection

            ' An empty id list returns Nothing, not an empty collection, so callers must check for
            ' Nothing.
            If ids.Count = 0 Then
                Return Nothing
            End If
            Return convertToCompanyCollection(selectCompanyRaw(ids))
        End Function

        ''' <summary>
        ''' selecter alle komanies som en kontakt er tilknyttet
        ''' </summary>
        ''' <param name="objContact">kontakten</param>
        ''' <returns>liste af companies</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompaniesByContact(ByVal objContact As Contact) As CompanyCollection
            Return convertToCompanyCollection(selectCompaniesByContactRaw(objContact.m_ID))
        End Function

        ''' <summary>
        ''' selecter alle komanies som en kontakt er tilknyttet
        ''' </summary>
        ''' <param name="id">id af kontakten</param>
        ''' <returns>liste af companies</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompaniesByContact(ByVal id As Integer) As CompanyCollection
            Return convertToCompanyCollection(selectCompaniesByContactRaw(id))
        End Function

        ''' <summary>
        ''' sceleterr alle companies som en kontakt er tilknyttet
        ''' </summary>
        ''' <param name="objContact">kontakten</param>
        ''' <returns>datareader med alle comapnies en kontakt er tilkyttet</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompaniesByContactRaw(ByVal objContact As Contact) As SQLiteDataReader
            Return selectCompaniesByContactRaw(objContact.m_ID)
        End Function

        ''' <summary>
        ''' sceleterr alle companies som en kontakt er tilknyttet
        ''' </summary>
        ''' <param name="id">Id af kontakten</param>
        ''' <returns>datareader med alle comapnies en kontakt er tilkyttet</returns>
        ''' <remarks></remarks> 
        Public Shared Function selectCompaniesByContactRaw(ByVal id As Integer) As SQLiteDataReader

            ' id is an Integer, so the formatted text can only be digits and a sign. The join
            ' appends the binding columns after the company columns, which supplies positions 18
            ' to 21 for the converter. No ORDER BY is applied.
            Dim sqlcom As New SQLiteCommand(String.Format("SELECT * FROM melralin_companies INNER JOIN melralin_company_bindings ON melralin_companies.company_id = melralin_company_bindings.company_id WHERE melralin_company_bindings.contact_id = {0}", id), Connection.conn)
            Dim reader As SQLiteDataReader = sqlcom.ExecuteReader()

            Return reader

        End Function

        ''' <summary>
        ''' Selectere virksomheder udfra en kontakt hvis id og id
        ''' </summary>
        ''' <param name="contactId"></param>
        ''' <param name="companyId"></param>
        ''' <returns>En collections med virksomheder</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompanyByContact(ByVal contactId As Integer, ByVal companyId As Integer) As Company
            ' Returns Nothing when the contact is not bound to that company.
            Dim list As CompanyCollection = convertToCompanyCollection(selectCompanyByContactRaw(contactId, companyId))

            If list.Count = 0 Then
                Return Nothing
            End If
            Return list(0)
        End Function

        ''' <summary>
        ''' Selectere virksomheder udfra en kontakt hvis id og id
        ''' </summary>
        ''' <param name="contactId"></param>
        ''' <param name="companyId"></param>
        ''' <returns>dataReaderen med virksomhederne </returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompanyByContactRaw(ByVal contactId As Integer, ByVal companyId As Integer) As SQLiteDataReader

            ' Both ids are Integers and are formatted straight into the SQL. The pair selects at
            ' most the binding rows of one contact and one company.
            Dim sqlcom As New SQLiteCommand(String.Format("SELECT * FROM melralin_companies INNER JOIN melralin_company_bindings ON melralin_companies.company_id = melralin_company_bindings.company_id WHERE melralin_company_bindings.contact_id = {0} AND melralin_company_bindings.company_id = {1}", contactId, companyId), Connection.conn)
            Dim reader As SQLiteDataReader = sqlcom.ExecuteReader()

            Return reader
        End Function

        ''' <summary>
        ''' Selectere virksomheder udfra en liste med gruppers id'er
        ''' </summary>
        ''' <param name="groupIds">liste id'er på grupper</param>
        ''' <returns>En collections med virksomheder</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompanyByGroups(ByVal groupIds As List(Of Integer)) As CompanyCollection
            ' As with selectCompany(ids), an empty list gives Nothing rather than an empty
            ' collection.
            If groupIds.Count = 0 Then
                Return Nothing
            End If
            Return convertToCompanyCollection(selectCompanyByGroupsRaw(groupIds))
        End Function

        ''' <summary>
        ''' Selectere virksomheder udfra en liste med gruppers id'er
        ''' </summary>
        ''' <param name="groupIds">liste id'er på grupper</param>
        ''' <returns>En collections med virksomheder</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompanyByGroupsRaw(ByVal groupIds As List(Of Integer)) As SQLiteDataReader
            If groupIds.Count = 0 Then
                Return Nothing
            End If

            ' As in selectCompaniesByGroupRaw, binding_type=1 restricts the join to company
            ' memberships. DISTINCT returns a company in several of the listed groups only once.
            Dim sqlcom As New SQLiteCommand("SELECT DISTINCT melralin_companies.* FROM melralin_companies JOIN melralin_group_bindings ON melralin_companies.company_id = melralin_group_bindings.member_id WHERE (" & QueryFunctions.makeInClause("melralin_group_bindings.group_id", groupIds) & ") AND binding_type=1 ORDER BY lower(company_name)", Connection.conn)
            Dim reader As SQLiteDataReader = sqlcom.ExecuteReader()

            Return reader
        End Function

        ''' <summary>
        ''' selecter en virksomhed ud fra id
        ''' </summary>
        ''' <param name="id">Id på en company</param>
        ''' <returns>en dataReader med data af den fundne company</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompanyRaw(ByVal id As Integer) As SQLiteDataReader

            ' The id is placed inside quotes, so it is compared as text against company_id; SQLite
            ' applies the column's affinity to that text before comparing.
            Dim sqlcom As New SQLiteCommand(String.Format("SELECT * FROM melralin_companies WHERE company_id = '{0}' ORDER BY lower(company_name)", id), Connection.conn)
            Dim reader As SQLiteDataReader = sqlcom.ExecuteReader()

            Return reader

        End Function


        '''<summary>
        ''' selectere virksomheder udfra en liste af id'er
        ''' </summary>
        ''' <param name="ids">liste med id'er</param>
        ''' <returns>En collections med virksomheder</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompanyRaw(ByVal ids As List(Of Integer)) As SQLiteDataReader

            If ids.Count = 0 Then
                Return Nothing
            End If


            ' lower(company_id) turns the id into text, so rows sort as text. For example, ids 9,
            ' 10 and 100 come back as 10, 100, 9.
            Dim sqlcom As New SQLiteCommand(String.Format("SELECT * FROM melralin_companies WHERE {0} ORDER BY lower(company_id)", QueryFunctions.makeInClause("company_id", ids)), Connection.conn)
            Dim reader As SQLiteDataReader = sqlcom.ExecuteReader()


            Return reader

        End Function


        ''' <summary>
        ''' selecter alle companies udfra et custom query. bør kun bruges af systemet.
        ''' </summary>
        ''' <param name="WhereClause">malformed query</param>
        ''' <returns>strongly typed company collection</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompaniesByCustom(ByVal WhereClause As String) As CompanyCollection
            Return convertToCompanyCollection(selectCompaniesByCustomRaw(WhereClause))
        End Function

        ''' <summary>
        ''' selecter alle companies udfra et custom query. bør kun bruges af systemet.
        ''' </summary>
        ''' <param name="WhereClause">malformed query</param>
        ''' <returns>dataReader med alle data</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompaniesByCustomRaw(ByVal WhereClause As String) As SQLiteDataReader

            ' WhereClause is placed verbatim between the table name and ORDER BY. It must
            ' therefore include the WHERE keyword itself, and an empty string selects every
            ' company.
            Dim sqlcom As New SQLiteCommand(String.Format("SELECT * FROM melralin_companies {0} ORDER BY lower(company_name)", WhereClause), Connection.conn)
            Dim reader As SQLiteDataReader = sqlcom.ExecuteReader()


            Return reader

        End Function

        ''' <summary>
        ''' selecter alle companies som er sat til favorit
        ''' </summary>
        ''' <returns>en collection med de fundne companies</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompaniesByFavorites() As CompanyCollection

            Return convertToCompanyCollection(selectCompaniesByFavoritesRaw)

        End Function

        ''' <summary>
        ''' selecter alle companies som er sat til favorit
        ''' </summary>
        ''' <returns>dataReader med alle data</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompaniesByFavoritesRaw() As SQLiteDataReader

            ' -1 is the value CInt(True) gives when saveCompany stores a favourite.
            Dim sqlcom As New SQLiteCommand("SELECT * FROM melralin_companies WHERE bool_favorite = -1 ORDER BY lower(company_name)", Connection.conn)
            Dim reader As SQLiteDataReader = sqlcom.ExecuteReader()


            Return reader

        End Function

        ''' <summary>
        ''' selecter alle companies i på en collection udfra en gruppe
        ''' </summary>
        ''' <param name="groupId">Id for companygruppen</param>
        ''' <returns>en collection med de fundne companies</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompaniesByGroup(ByVal groupId As Integer) As CompanyCollection
            Return convertToCompanyCollection(selectCompaniesByGroupRaw(groupId))
        End Function

        ''' <summary>
        ''' selecter alle companies i på en datareader udfra en gruppe
        ''' </summary>
        ''' <param name="groupId">Id for companygruppen</param>
        ''' <returns>dataReader med alle data</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompaniesByGroupRaw(ByVal groupId As Integer) As SQLiteDataReader

            ' binding_type=1 restricts the join to company memberships, so contact bindings in the
            ' same group with a matching member_id are excluded.
            Dim sqlcom As New SQLiteCommand("SELECT melralin_companies.* FROM melralin_companies JOIN melralin_group_bindings ON melralin_companies.company_id = melralin_group_bindings.member_id WHERE melralin_group_bindings.group_id=@groupId AND binding_type=1 ORDER BY lower(company_name)", Connection.conn)
            sqlcom.Parameters.Add("@groupId", DbType.Int32).Value = groupId
            Dim reader As SQLiteDataReader = sqlcom.ExecuteReader()


            Return reader

        End Function

        ''' <summary>
        ''' Selectere companies udfra et komplekst dynamisk query
        ''' </summary>
        ''' <param name="reportId">Id på den report hvis filtre for company fanen anvendes</param>
        ''' <returns>En collections med companies</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompaniesByReport(ByVal reportId As Integer) As CompanyCollection

            Return convertToCompanyCollection(selectCompaniesByReportRaw(reportId))

        End Function

        ''' <summary>
        ''' Selectere companies udfra et komplekst dynamisk query
        ''' </summary>
        ''' <param name="reportId">Id på den report hvis filtre for company fanen anvendes</param>
        ''' <returns>Datareader med resultset</returns>
        ''' <remarks></remarks>
        Public Shared Function selectCompaniesByReportRaw(ByVal reportId As Integer) As SQLiteDataReader

            'henter report.
            Dim objSqlCommand As SQLiteCommand = MelraLin.Lib.Reporting.ReportSelections.selectReport(reportId).getSqlCommand(Nothing)
            ' The report builds the command. It is pointed at the shared connection here so that
            ' it reads the same database as every other selection.
            objSqlCommand.Connection = Connection.conn

            Dim reader As SQLiteDataReader = objSqlCommand.ExecuteReader()

            Return reader

        End Function

#End Region

#End Region

    End Class
End Namespace
