' Writes company records and their links to contacts and groups in the SQLite database, using
' shared methods that all run on the one connection held in Connection.conn. Saving a company and
' saving contact bindings each run inside a transaction on that connection. Deletes and lookups
' run single commands directly. Overloads that take a Company, Contact or CompanyCollection only
' pull out ids and pass them to the id-based overload, so the SQL for each action lives in one
' place. Deleting companies also removes their contact bindings and their group bindings of
' binding_type 1.
Imports System.Data.SQLite
Imports MelraLin.Lib.Database
Imports MelraLin.Lib.Contacts
Imports MelraLin.Lib.Groups

Namespace Companies
    ''' <summary>
    ''' classe med alle funktioner som vedrører Company og companybindings
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CompanyFunctions

        ''' <summary>
        ''' Chooses the statement in saveCompany. Insert is 0 and Update is 1, and any value other
        ''' than Insert takes the update path.
        ''' </summary>
        Public Enum saveTypes As Integer
            Insert
            Update
        End Enum

        ''' <summary>
        ''' sætter basic properties på company med et insert eller update
        ''' </summary>
        ''' <param name="objCompany">company der skal gemmes</param>
        ''' <param name="type">Insert, Update</param>
        ''' <returns>id på company</returns>
        ''' <remarks></remarks>
        Public Shared Function saveCompany(ByVal objCompany As Company, ByVal type As saveTypes) As Integer

            ' The id handed back: the existing m_Id on update, or the new row id on insert.
            Dim returnId As Integer

            ' If anything below throws before Commit, disposing the uncommitted transaction at End
            ' Using rolls it back, so a failed insert leaves no half-written row.
            Using objTransaction As SQLiteTransaction = Connection.conn.BeginTransaction()
                Dim sqlcom As New SQLiteCommand(Connection.conn)

                ' In Visual Basic, a string compared with Nothing using = is also equal when it is
                ' empty, so both a missing name and an empty name are rejected here.
                If objCompany.m_Name = Nothing Then
                    Throw New Exception("Company must have a name")
                End If

                If type = saveTypes.Insert Then
                    sqlcom.CommandText = "INSERT INTO melralin_companies (company_name, company_discription, company_number, company_street, company_postal, company_city, company_region, company_country, company_postoffice, company_telephone, company_email, company_website, company_fax, bool_favorite, company_branche)VALUES(@company_name, @company_discription, @company_number, @company_street, @company_postal, @company_city, @company_region, @company_country, @company_postoffice, @company_telephone, @company_email, @company_website, @company_fax, @bool_favorite, @company_branche)"
                Else
                    ' An id of 0 marks a company that was never inserted, so an update for it is
                    ' refused.
                    If objCompany.m_Id = 0 Then
                        Throw New Exception("Company must be inserted first, does not yet exist in database")
                    End If
                    ' Only the Integer id is concatenated into the WHERE clause. Every other value
                    ' goes through the parameters below, which both statements share by name.
                    sqlcom.CommandText = "UPDATE melralin_companies SET company_name = @company_name, company_discription = @company_discription, company_number = @company_number, company_street = @company_street, company_postal = @company_postal, company_city = @company_city, company_region = @company_region, company_country = @company_country, company_postoffice = @company_postoffice, company_telephone = @company_telephone, company_email = @company_email, company_website = @company_website, company_fax = @company_fax, bool_favorite = @bool_favorite, company_branche = @company_branche WHERE company_id=" & objCompany.m_Id
                End If

                ' Each parameter name must match its placeholder in both the INSERT and the UPDATE
                ' text above.
                sqlcom.Parameters.Add("@company_name", DbType.String).Value = objCompany.m_Name
                sqlcom.Parameters.Add("@company_discription", DbType.String).Value = objCompany.m_Discription
                sqlcom.Parameters.Add("@company_branche", DbType.String).Value = objCompany.Branche
                ' Address fields are read from objCompany.Address, so that object must exist
                ' before saving.
                sqlcom.Parameters.Add("@company_number", DbType.String).Value = objCompany.Address.m_Number
                sqlcom.Parameters.Add("@company_street", DbType.String).Value = objCompany.Address.m_Street
                sqlcom.Parameters.Add("@company_postal", DbType.String).Value = objCompany.Address.m_Postal
                sqlcom.Parameters.Add("@company_city", DbType.String).Value = objCompany.Address.m_City
                sqlcom.Parameters.Add("@company_region", DbType.String).Value = objCompany.Address.m_Region
                sqlcom.Parameters.Add("@company_country", DbType.String).Value = objCompany.Address.m_Country
                sqlcom.Parameters.Add("@company_postoffice", DbType.String).Value = objCompany.Address.m_PostOffice
                sqlcom.Parameters.Add("@company_telephone", DbType.String).Value = objCompany.m_Telephone
                sqlcom.Parameters.Add("@company_email", DbType.String).Value = objCompany.m_Email
                sqlcom.Parameters.Add("@company_website", DbType.String).Value = objCompany.m_Website
                sqlcom.Parameters.Add("@company_fax", DbType.String).Value = objCompany.m_Fax
                ' CInt of a Visual Basic Boolean gives -1 for True and 0 for False. Favorites are
                ' therefore stored as -1, and non-favorites as 0, the same value that
                ' clearFavorites writes.
                sqlcom.Parameters.Add("@bool_favorite", DbType.Int32).Value = CInt(objCompany.IsFavorite)

                sqlcom.ExecuteNonQuery()

                returnId = objCompany.m_Id
                If type = saveTypes.Insert Then
                    ' The same command is reused on the same connection inside the transaction, so
                    ' LAST_INSERT_ROWID gives the row just inserted. The earlier parameters stay
                    ' attached but are not referenced.
                    sqlcom.CommandText = "SELECT LAST_INSERT_ROWID()"
                    ' ExecuteScalar returns the row id as a 64-bit value. Assigning it to the
                    ' Integer converts it, and the conversion throws if the id exceeds
                    ' Integer.MaxValue.
                    returnId = sqlcom.ExecuteScalar

                End If

                ' Commit is reached only after the write and, for inserts, the id query have both
                ' succeeded.
                objTransaction.Commit()
            End Using

            Return returnId

        End Function

        ''' <summary>
        ''' sletter company
        ''' </summary>
        ''' <param name="objGroup">company der skal slettes</param>
        ''' <remarks></remarks>
        Public Shared Sub deleteCompany(ByVal objGroup As Company)
            ' Delegates with the company's m_Id to the id overload, which holds the SQL.
            deleteCompany(objGroup.m_Id)
        End Sub


        ''' <summary>
        ''' sletter company ud fra id
        ''' </summary>
        ''' <param name="id">id på company</param>
        ''' <remarks></remarks>
        Public Shared Sub deleteCompany(ByVal id As Integer)

            ' Three statements run in order in one call: they delete the company row, every
            ' contact binding of the company, and its group bindings. binding_type = 1 limits the
            ' last delete, so group binding rows of another type that share this member_id are
            ' left alone.
            Dim sqlcom As New SQLiteCommand("DELETE FROM melralin_companies WHERE company_id=@ID; DELETE FROM melralin_company_bindings WHERE company_id=@ID;DELETE FROM melralin_group_bindings WHERE member_id=@ID AND binding_type = 1; ", Connection.conn)
            ' The single @ID parameter is bound once and used by all three statements.
            sqlcom.Parameters.Add("@ID", DbType.Int32).Value = id

            sqlcom.ExecuteNonQuery()

        End Sub

        ''' <summary>
        ''' sletter companies
        ''' </summary>
        ''' <param name="ObjCompanies">liste af companies der skal slettes</param>
        ''' <remarks></remarks>
        Public Shared Sub deleteCompanies(ByVal ObjCompanies As CompanyCollection)
            ' GetIdList collects the ids, and the list overload does the deleting.
            Dim ids As List(Of Integer) = ObjCompanies.GetIdList()
            deleteCompanies(ids)
        End Sub

        ''' <summary>
        ''' sletter companies
        ''' </summary>
        ''' <param name="ids">liste af companys id der skal slettes</param>
        ''' <remarks></remarks>
        Public Shared Sub deleteCompanies(ByVal ids As List(Of Integer))

            ' With an empty list the method returns before any SQL is built, so nothing is sent
            ' and no IN clause is made from zero ids.
            If ids.Count = 0 Then
                Return
            End If

            ' Runs the same three deletes as the single-id overload, but each WHERE is built by
            ' QueryFunctions.makeInClause from the id list instead of a parameter. The
            ' binding_type = 1 filter is appended after the IN clause for group bindings.
            Dim sqlcom As New SQLiteCommand("DELETE FROM melralin_companies WHERE " & QueryFunctions.makeInClause("company_id", ids) & ";DELETE FROM melralin_company_bindings WHERE " & QueryFunctions.makeInClause("company_id", ids) & ";DELETE FROM melralin_group_bindings WHERE " & QueryFunctions.makeInClause("member_id", ids) & " AND binding_type = 1; ", Connection.conn)

            sqlcom.ExecuteNonQuery()

        End Sub

        ''' <summary>
        ''' sletter alle companies
        ''' </summary>
        ''' <returns>antal slettet rækker</returns>
        ''' <remarks></remarks>
        Public Shared Function deleteCompaniesAll() As Integer

            ' Clears every company, every group binding of binding_type 1 and every row of the
            ' company bindings table, for all contacts.
            Dim sqlcom As New SQLiteCommand("DELETE FROM melralin_companies;DELETE FROM melralin_group_bindings WHERE binding_type = 1;DELETE FROM melralin_company_bindings;", Connection.conn)

            ' Returns the row count that ExecuteNonQuery reports for the whole batch.
            Return sqlcom.ExecuteNonQuery()

        End Function


#Region "Company Bindings"

        ''' <summary>
        ''' gemmer en company til contact binding
        ''' </summary>
        ''' <param name="objContact">contact</param>
        ''' <param name="objCompany">company</param>
        ''' <remarks></remarks>
        Public Shared Sub saveCompanyBinding(ByVal objContact As Contact, ByVal objCompany As Company)

            Using objTransaction As SQLiteTransaction = Connection.conn.BeginTransaction()
                ' INSERT OR IGNORE followed by UPDATE acts as an upsert. A new contact and company
                ' pair gets a row. If the table ignores the insert for an existing pair, the
                ' UPDATE overwrites that row's occupation, department, phone and email. For a new
                ' row, the UPDATE writes the same values again.
                Dim sqlcom As New SQLiteCommand("INSERT OR IGNORE INTO melralin_company_bindings (contact_id,company_id,company_binding_occupation,company_binding_department,company_binding_phone,company_binding_email) VALUES(@contact_id,@company_id,@company_binding_occuaption,@company_binding_department,@company_binding_phone,@company_binding_email);UPDATE melralin_company_bindings SET company_binding_occupation=@company_binding_occuaption, company_binding_department=@company_binding_department, company_binding_phone=@company_binding_phone, company_binding_email=@company_binding_email WHERE company_id=@company_id AND contact_id=@contact_id;", Connection.conn)
                sqlcom.Parameters.Add("@contact_id", DbType.Int32).Value = objContact.getId
                sqlcom.Parameters.Add("@company_id", DbType.Int32).Value = objCompany.getId
                ' The binding details are read from the Company object, not the Contact, so
                ' callers set them on the company first. The name @company_binding_occuaption is
                ' spelled the same way in the SQL, which is what makes the two match.
                sqlcom.Parameters.Add("@company_binding_occuaption", DbType.String).Value = objCompany.BindingOccupation
                sqlcom.Parameters.Add("@company_binding_department", DbType.String).Value = objCompany.BindingDepartment
                sqlcom.Parameters.Add("@company_binding_phone", DbType.String).Value = objCompany.m_binding_Phone
                sqlcom.Parameters.Add("@company_binding_email", DbType.String).Value = objCompany.m_binding_Email

                sqlcom.ExecuteNonQuery()

                objTransaction.Commit()
            End Using

        End Sub

        ''' <summary>
        ''' gemmer en company til contact binding
        ''' </summary>
        ''' <param name="objContact">contact</param>
        ''' <param name="objCompanies">liste af companies</param>
        ''' <remarks></remarks>
        Public Shared Sub saveCompanyBinding(ByVal objContact As Contact, ByVal objCompanies As CompanyCollection)
            ' Saves one binding per company in the collection, all in one transaction and one
            ' batch command.
            Using objTransaction As SQLiteTransaction = Connection.conn.BeginTransaction()
                Dim sb As New Text.StringBuilder
                Dim sqlcom As New SQLiteCommand(Connection.conn)

                Dim countNumber As Integer = 0
                For Each objCompany As Company In objCompanies
                    ' Each company gets its own INSERT OR IGNORE plus UPDATE pair, with parameter
                    ' names suffixed by its position. With two companies, the batch uses
                    ' @company_id_0 and @company_id_1. The insert leaves out the department
                    ' column, but the UPDATE right after it sets the department, so new rows still
                    ' get it.
                    sb.Append(String.Format("INSERT OR IGNORE INTO melralin_company_bindings (contact_id,company_id,company_binding_occupation,company_binding_phone,company_binding_email) VALUES(@contact_id,@company_id_{0},@company_binding_occupation_{0},@company_binding_phone_{0},@company_binding_email_{0});UPDATE melralin_company_bindings SET company_binding_occupation=@company_binding_occupation_{0}, company_binding_department=@company_binding_department_{0}, company_binding_phone=@company_binding_phone_{0}, company_binding_email=@company_binding_email_{0} WHERE company_id=@company_id_{0} AND contact_id=@contact_id;", countNumber))

                    ' Each parameter name here uses the same suffix as the format string above,
                    ' and the two must stay in step.
                    sqlcom.Parameters.Add("@company_binding_occupation_" & countNumber, DbType.String).Value = objCompany.BindingOccupation
                    sqlcom.Parameters.Add("@company_binding_department_" & countNumber, DbType.String).Value = objCompany.BindingDepartment
                    sqlcom.Parameters.Add("@company_binding_phone_" & countNumber, DbType.String).Value = objCompany.BindingPhone
                    sqlcom.Parameters.Add("@company_binding_email_" & countNumber, DbType.String).Value = objCompany.m_binding_Email
                    sqlcom.Parameters.Add("@company_id_" & countNumber, DbType.Int32).Value = objCompany.getId


                    ' countNumber only keeps parameter names unique within the batch.
                    countNumber += 1
                Next

                ' Every statement in the batch shares @contact_id, so it is bound once after the
                ' loop.
                sqlcom.Parameters.Add("@contact_id", DbType.Int32).Value = objContact.getId

                ' The text is assigned only after the loop, once every statement and parameter
                ' exists.
                sqlcom.CommandText = sb.ToString()

                sqlcom.ExecuteNonQuery()

                objTransaction.Commit()
            End Using

        End Sub

        ''' <summary>
        ''' sletter contact til company binding
        ''' </summary>
        ''' <param name="objContact">contact</param>
        ''' <param name="objCompany">company</param>
        ''' <remarks></remarks>
        Public Shared Sub deleteCompanyBinding(ByVal objContact As Contact, ByVal objCompany As Company)
            ' Converts both objects to ids with getId and delegates.
            deleteCompanyBinding(objContact.getId, objCompany.getId)
        End Sub


        ''' <summary>
        ''' sletter contact til company binding
        ''' </summary>
        ''' <param name="contactId">id på contact</param>
        ''' <param name="companyId">id på company</param>
        ''' <remarks></remarks>
        Public Shared Sub deleteCompanyBinding(ByVal contactId As Integer, ByVal companyId As Integer)

            ' Removes only the one link between this contact and this company. Neither record
            ' itself is deleted.
            Dim sqlcom As New SQLiteCommand("DELETE FROM melralin_company_bindings WHERE company_id=@company_id AND contact_id=@contact_id; ", Connection.conn)
            sqlcom.Parameters.Add("@contact_id", DbType.Int32).Value = contactId
            sqlcom.Parameters.Add("@company_id", DbType.Int32).Value = companyId

            sqlcom.ExecuteNonQuery()

        End Sub

        ''' <summary>
        ''' sletter alle company bindings for en contact
        ''' </summary>
        ''' <param name="objContact">contact</param>
        ''' <remarks></remarks>
        Public Shared Sub deleteCompanyBindingAll(ByVal objContact As Contact)

            ' Removes every company link of the contact. The companies and the contact stay.
            Dim sqlcom As New SQLiteCommand("DELETE FROM melralin_company_bindings WHERE  contact_id=@contact_id; ", Connection.conn)
            sqlcom.Parameters.Add("@contact_id", DbType.Int32).Value = objContact.getId

            sqlcom.ExecuteNonQuery()

        End Sub

        ''' <summary>
        ''' sletter alle conctacts der er bundet til en company
        ''' </summary>
        ''' <param name="objCompany">company der skal sletets</param>
        ''' <remarks></remarks>
        Public Shared Sub deleteCompanyBindingAll(ByVal objCompany As Company)

            ' Removes every contact link of the company. The company row and its group bindings
            ' stay.
            Dim sqlcom As New SQLiteCommand("DELETE FROM melralin_company_bindings WHERE company_id=@company_id; ", Connection.conn)
            sqlcom.Parameters.Add("@company_id", DbType.Int32).Value = objCompany.getId

            sqlcom.ExecuteNonQuery()

        End Sub

#End Region

#Region "common"

        ''' <summary>
        ''' tjekker om company eksisterer
        ''' </summary>
        ''' <param name="objCompany">company der kontrolleres</param>
        ''' <returns>true hvis den findes, ellers false</returns>
        ''' <remarks></remarks>
        Public Shared Function existsCompany(ByVal objCompany As Company) As Boolean
            ' Delegates with getId to the id overload.
            Return existsCompany(objCompany.getId)
        End Function


        ''' <summary>
        ''' tjekker om en company eksisterer
        ''' </summary>
        ''' <param name="id">id på company</param>
        ''' <returns>true hvis den findes, ellers false</returns>
        ''' <remarks></remarks>
        Public Shared Function existsCompany(ByVal id As Integer) As Boolean

            Dim sqlcom As New SQLiteCommand("SELECT count(company_id) FROM melralin_companies WHERE company_id=@ID ", Connection.conn)
            sqlcom.Parameters.Add("@ID", DbType.Int32).Value = id
            ' count never returns NULL, so the scalar always converts. Any count other than 0
            ' means the id exists.
            Dim number As Integer = sqlcom.ExecuteScalar

            Return number <> 0

        End Function

        ''' <summary>
        ''' henter navnet på en company fra id
        ''' </summary>
        ''' <param name="companyId">company id</param>
        ''' <returns>company navn</returns>
        ''' <remarks></remarks>
        Public Shared Function getCompanyNameById(ByVal companyId As Integer) As String

            Dim sqlcom As New SQLiteCommand("SELECT company_name FROM melralin_companies WHERE company_id=@company_id", Connection.conn)
            sqlcom.Parameters.Add("@company_id", DbType.Int32).Value = companyId

            ' The Using block closes the reader even when a Return leaves it early.
            Using reader As SQLiteDataReader = sqlcom.ExecuteReader()

                ' Returns Nothing both when no row matches the id and when the name column is
                ' NULL, so callers cannot tell the two cases apart.
                If Not reader.Read() OrElse reader.IsDBNull(0) Then
                    Return Nothing
                Else
                    Return reader.GetString(0)
                End If
            End Using
        End Function

#End Region

        ''' <summary>
        ''' fjerner alle companies fra favoritter
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Sub clearFavorites()
            ' There is no WHERE clause, so every company is reset to 0, the value saveCompany
            ' stores for a non-favorite.
            Dim sqlcom As New SQLiteCommand("UPDATE melralin_companies SET bool_favorite = 0", Connection.conn)

            sqlcom.ExecuteNonQuery()
        End Sub

    End Class
End Namespace
