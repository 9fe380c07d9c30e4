Imports MelraLin.Lib.Database
Imports System.Data.SQLite
Imports MelraLin.Lib.Groups
Imports MelraLin.Lib.Companies
Namespace Contacts
Public Class ContactFunctions
    Public Enum saveTypes
        Insert = 0
        Update = 1
    End Enum
#Region "Save"
    ''' <summary>
    ''' Writes every persisted field of the contact and returns its row id: the new id on Insert,
    ''' the unchanged m_ID on Update. All statements run inside one transaction on the shared
    ''' connection.
    ''' </summary>
    Public Shared Function saveContact(objContact As Contact, type As saveTypes) As Integer
        Using Trans As SQLiteTransaction = conn.BeginTransaction
            Dim cmd As New SQLiteCommand(conn)
            ' Both statements use the same parameter names, so the parameter block below serves Insert
            ' and Update alike.
            If type = saveTypes.Insert Then
                cmd.CommandText = ("INSERT INTO melralin_contacts " & _
                            "(basis_firstname, basis_middlename, basis_lastname, basis_initials_manual," & _
                            " basis_title, basis_birddate, basis_sex," & _
                            " basis_nationality, basis_birdcountry, basis_birdplace," & _
                            " home_street, home_number, home_postal, home_place, home_region, home_country," & _
                            " home_telephone1, home_telephone2, home_telephone3, home_fax, home_email, home_website," & _
                            "picture_id," & _
                            " extra_comments, extra_last_edited, bool_birdday_calender, bool_favorite)" & _
                            "VALUES" & _
                            "(@basis_firstname, @basis_middlename, @basis_lastname, @basis_initials_manual," & _
                            " @basis_title, @basis_birddate, @basis_sex," & _
                            " @basis_nationality, @basis_birdcountry, @basis_birdplace," & _
                            " @home_street, @home_number, @home_postal, @home_place, @home_region, @home_country," & _
                            " @home_telephone1, @home_telephone2, @home_telephone3, @home_fax, @home_email, @home_website," & _
                            "@picture_id," & _
                            " @extra_comments, @extra_last_edited, @bool_birdday_calender, @bool_favorite)")
            Else
                ' Zero is the id of a contact that has never been saved, so no row could match it.
                If objContact.m_ID = 0 Then
                    Throw New Exception("Contact must be inserted first, does not yet exist in database")
                End If
                ' m_ID is an Integer, so concatenating it into the WHERE clause cannot change the
                ' statement's structure.
                cmd.CommandText = ("UPDATE melralin_contacts SET " & _
                            "basis_firstname = @basis_firstname, basis_middlename = @basis_middlename, basis_lastname = @basis_lastname, basis_initials_manual=@basis_initials_manual, basis_title = @basis_title," & _
                            " basis_birddate = @basis_birddate, basis_sex = @basis_sex," & _
                            " basis_nationality = @basis_nationality," & _
                            " basis_birdcountry = @basis_birdcountry, basis_birdplace = @basis_birdplace," & _
                            " home_street = @home_street, home_number = @home_number, home_postal = @home_postal, home_place = @home_place, home_region = @home_region, home_country = @home_country," & _
                            " home_telephone1 = @home_telephone1, home_telephone2 = @home_telephone2, home_telephone3 = @home_telephone3, home_fax = @home_fax, home_email = @home_email, home_website = @home_website," & _
                            " picture_id = @picture_id," & _
                            " extra_comments = @extra_comments, extra_last_edited = @extra_last_edited, bool_birdday_calender = @bool_birdday_calender, bool_favorite = @bool_favorite " & _
                            "WHERE contact_id=" & objContact.m_ID)
            End If
            cmd.Parameters.Add("@basis_firstname", DbType.String).Value = objContact.m_Firstname
            cmd.Parameters.Add("@basis_middlename", DbType.String).Value = objContact.m_Middlename
            cmd.Parameters.Add("@basis_lastname", DbType.String).Value = objContact.m_Lastname
            cmd.Parameters.Add("@basis_title", DbType.String).Value = objContact.m_Title
            cmd.Parameters.Add("@basis_initials_manual", DbType.String).Value = objContact.m_Initials_Manual
            ' A Date set to Nothing holds its default value, which this code treats as "no birthdate",
            ' so the column gets NULL instead of a year-1 date.
            If objContact.Birddate = Nothing Then
                cmd.Parameters.Add("@basis_birddate", DbType.String).Value = DBNull.Value
            Else
                ' Birthdates are stored as text in yyyy-MM-dd form, for example "1985-03-07".
                cmd.Parameters.Add("@basis_birddate", DbType.String).Value = objContact.m_Birddate.ToString("yyyy-MM-dd")
            End If
            cmd.Parameters.Add("@basis_sex", DbType.Int32).Value = CInt(objContact.m_Sex)
            cmd.Parameters.Add("@basis_nationality", DbType.String).Value = objContact.m_Nationality
            cmd.Parameters.Add("@basis_birdcountry", DbType.String).Value = objContact.m_Birdcountry
            cmd.Parameters.Add("@basis_birdplace", DbType.String).Value = objContact.m_Birdplace
            cmd.Parameters.Add("@home_street", DbType.String).Value = objContact.Address.m_street
            cmd.Parameters.Add("@home_number", DbType.String).Value = objContact.Address.m_number
            cmd.Parameters.Add("@home_postal", DbType.String).Value = objContact.Address.m_postal
            cmd.Parameters.Add("@home_place", DbType.String).Value = objContact.Address.m_city
            cmd.Parameters.Add("@home_region", DbType.String).Value = objContact.Address.m_region
            cmd.Parameters.Add("@home_country", DbType.String).Value = objContact.Address.m_country
            cmd.Parameters.Add("@home_telephone1", DbType.String).Value = objContact.m_Telephone1
            cmd.Parameters.Add("@home_telephone2", DbType.String).Value = objContact.m_Telephone2
            cmd.Parameters.Add("@home_telephone3", DbType.String).Value = objContact.m_Telephone3
            cmd.Parameters.Add("@home_fax", DbType.String).Value = objContact.m_fax
            cmd.Parameters.Add("@home_email", DbType.String).Value = objContact.m_email
            cmd.Parameters.Add("@home_website", DbType.String).Value = objContact.m_website
            cmd.Parameters.Add("@picture_id", DbType.Int32).Value = objContact.m_PictureId
            cmd.Parameters.Add("@extra_comments", DbType.String).Value = objContact.m_Comments
            ' Last-edited is stored without separators, for example "20240307", a different format
            ' from the birthdate column.
            cmd.Parameters.Add("@extra_last_edited", DbType.String).Value = objContact.m_LastEdited.ToString("yyyyMMdd")
            ' Booleans are stored as integers; CInt(True) is -1 in Visual Basic, so a set flag is
            ' stored as -1, not 1.
            cmd.Parameters.Add("@bool_birdday_calender", DbType.Int32).Value = CInt(objContact.m_IsOnBirddayCalender)
            cmd.Parameters.Add("@bool_favorite", DbType.Int32).Value = CInt(objContact.m_IsFavorite)
            cmd.ExecuteNonQuery()
            Dim intContactId As Integer
            intContactId = objContact.m_ID
            If type = saveTypes.Insert Then
                ' LAST_INSERT_ROWID is per connection, so it must run on this connection right after
                ' the INSERT and before anything else inserts.
                cmd.CommandText = "SELECT LAST_INSERT_ROWID()"
                ' ExecuteScalar returns the rowid as a 64-bit value; it is narrowed to Integer here.
                intContactId = cmd.ExecuteScalar()
            End If
            Trans.Commit()
            Return intContactId
        End Using
    End Function
#End Region
#Region "Delete"
    ''' <summary>
    ''' Deletes contact with given id and all corresponding group and company bindings
    ''' </summary>
    ''' <param name="objContact">The Contact to delete</param>
    ''' <remarks></remarks>
    Public Shared Sub deleteContact(objContact As Contact)
        deleteContact(objContact.getId)
    End Sub
    ''' <summary>
    ''' Deletes contact with given id and all corresponding group and company bindings
    ''' </summary>
    ''' <param name="id">The id of the contact to be deleted</param>
    ''' <remarks></remarks>
    Public Shared Sub deleteContact(id As Integer)
        ' Removes the contact row and its company bindings. Of the group bindings for this
        ' member_id, only those with binding_type 0 are removed. The three statements are not
        ' wrapped in a transaction.
        Dim cmd As New SQLiteCommand("DELETE FROM melralin_contacts WHERE contact_id=@ID; " &
                                      "DELETE FROM melralin_group_bindings WHERE member_id=@ID AND binding_type = 0; " &
                                      "DELETE FROM melralin_company_bindings WHERE contact_id=@ID " _
                                      , conn)
        cmd.Parameters.Add("@ID", DbType.Int32).Value = id
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Deletes multiple contacts
    ''' </summary>
    ''' <param name="objContacts">A ContactCollection containing the contacts to be deleted</param>
    ''' <remarks></remarks>
    Public Shared Sub deleteContacts(objContacts As ContactCollection)
        Dim ids = objContacts.GetIdList()
        deleteContacts(ids)
    End Sub
    ''' <summary>
    ''' Deletes multiple contacts
    ''' </summary>
    ''' <param name="ids">An IEnumerable containing the contact ids of the contacts to be deleted</param>
    ''' <remarks></remarks>
    Public Shared Sub deleteContacts(ids As List(Of Integer))
        ' An empty list would produce IN clauses with no values, so the method returns before
        ' building any SQL.
        If ids.Count = 0 Then Exit Sub
        ' Ids are placed in the SQL text through makeInClause rather than as parameters.
        Dim cmd As New SQLiteCommand("DELETE FROM melralin_contacts WHERE " & QueryFunctions.makeInClause("contact_id", ids) & ";" &
                                     "DELETE FROM melralin_group_bindings WHERE " & QueryFunctions.makeInClause("member_id", ids) & "AND binding_type = 0;" &
                                     "DELETE FROM melralin_company_bindings WHERE " & QueryFunctions.makeInClause("contact_id", ids) & ";", conn)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Deletes all contacts, the group and company bindings of the contacts. ONLY INVOKE WHEN A CONTACT-IMPORT (A PREVIOUSLY DELETE CONTACT-CATEGORY) IS CANCELED
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function deleteContactsAll() As Integer
        ' Empties the contact table and every company binding, plus all group bindings with
        ' binding_type 0.
        Dim cmd As New SQLiteCommand("DELETE FROM melralin_contacts;" &
                                     "DELETE FROM melralin_group_bindings WHERE binding_type = 0;" &
                                     "DELETE FROM melralin_company_bindings;", conn)
        Return cmd.ExecuteScalar
    End Function
#End Region
#Region "Exists"
    ''' <summary>
    ''' Checks whether a Contact as existing in the database
    ''' </summary>
    ''' <param name="objContact">The Contact to check</param>
    ''' <returns>Returns true if the contact exists and false if not</returns>
    ''' <remarks></remarks>
    Public Shared Function existsContact(objContact As Contact) As Boolean
        Return existsContact(objContact.getId)
    End Function
    ''' <summary>
    ''' Checks whether a Contact exists in the database
    ''' </summary>
    ''' <param name="id">The id of the contact that has to be checked</param>
    ''' <returns>Returns true if the contact exists and false if not</returns>
    ''' <remarks></remarks>
    Public Shared Function existsContact(id As Integer) As Boolean
        ' count() always returns one row, so ExecuteScalar never returns Nothing here; zero means
        ' no match.
        Dim cmd As New SQLiteCommand("SELECT count(contact_id) FROM melralin_contacts WHERE contact_id=@ID ", conn)
        cmd.Parameters.Add("@ID", DbType.Int32).Value = id
        Dim i As Integer = CInt(cmd.ExecuteScalar())
        Return i <> 0
    End Function
#End Region
#Region "CompanyBindnings"
    ''' <summary>
    ''' Returns all Companies ever linked to the contact
    ''' </summary>
    ''' <param name="objContact"></param>
    ''' <returns>A collection of companies this contact had worked at</returns>
    ''' <remarks></remarks>
    Public Shared Function getCompanies(objContact As Contact) As CompanyCollection
        Return getCompanies(objContact.m_ID)
    End Function
    ''' <summary>
    ''' Returns all Companies ever linked to the contact
    ''' </summary>
    ''' <param name="id"></param>
    ''' <returns>A collection of companies this contact had worked at</returns>
    ''' <remarks></remarks>
    Public Shared Function getCompanies(id As Integer) As CompanyCollection
        Return CompanySelections.selectCompaniesByContact(id)
    End Function
#End Region
#Region "BusinessFunctions"
    ''' <summary>
    ''' Returns the age of someone with the given birddate
    ''' </summary>
    ''' <param name="BD">The birddate of a person</param>
    ''' <returns>The age of the person or zero if BD is null</returns>
    ''' <remarks></remarks>
    Public Shared Function getAge(BD As Date) As Integer
        ' A Date set to Nothing is the default date, which this code treats as an unknown
        ' birthdate.
        If BD = Nothing Then Return 0
        Dim i As Integer
        i = DateTime.Now.Year - BD.Year
        ' And binds tighter than Or, so this reads as: month not reached, or same month with the
        ' day not reached. For example, someone born on the 20th of May and checked on the 10th of
        ' May gets the year difference minus one.
        If DateTime.Now.Month < BD.Month Or _
                DateTime.Now.Month = BD.Month And DateTime.Now.Day < BD.Day Then
            ' Verjaardag dit jaar nog niet bereikt: -1!
            i -= 1
        End If
        Return i
    End Function
    ''' <summary>
    ''' Returns the full name of a person
    ''' </summary>
    ''' <param name="F">The First name</param>
    ''' <param name="M">The Middle name</param>
    ''' <param name="L">The Last name</param>
    ''' <returns>A string containing the full name of the given person</returns>
    ''' <remarks></remarks>
    Public Shared Function getFullName(F As String, M As String, L As String) As String
        ' Nothing is returned only when all three parts are Nothing. Any other combination is
        ' concatenated, and missing parts become empty text.
        If F Is Nothing And M Is Nothing And L Is Nothing Then
            Return Nothing
        ElseIf M = Nothing Then
            Return F & Space(1) & L
        Else
            Return F & Space(1) & M & Space(1) & L
        End If
    End Function
    ''' <summary>
    ''' Returns the initials of a person
    ''' </summary>
    ''' <param name="Firstname">The first names of the person</param>
    ''' <returns>A string containing the initials of the given person</returns>
    ''' <remarks></remarks>
    Public Shared Function getInitials(Firstname As String) As String
        ' Both Nothing and an empty string return Nothing.
        If Firstname = Nothing Then Return Nothing
        Dim strInit As String = String.Empty
        ' Consecutive spaces give empty entries, and the check below skips those. For example,
        ' "anna  maria" gives "A.M.".
        Dim para() As String = Firstname.Split(" ")
        Dim Str As String
        For Each Str In para
            ' Dim Str kan tijdens lus blijven, omdat hij slechts gedeeltelijk gevuld is bij elke iteratie
            If Str <> Nothing Then strInit = strInit & Str(0) & "."
        Next
        Return strInit.ToUpper
    End Function
    ''' <summary>
    ''' Returns the full name of given contact id.
    ''' </summary>
    ''' <param name="contactId">The contactid of the model-contact to look up</param>
    ''' <returns>Contactname</returns>
    ''' <remarks>Wrapper for the Contact.getFullName function</remarks>
    Public Shared Function getContactNameById(contactId As Integer) As String
        ' This fetches the whole contact just to build the name, and returns Nothing when no row
        ' has that id.
        Dim contact = ContactSelections.selectContact(contactId)
        If contact Is Nothing Then
            Return Nothing
        End If
        Return contact.getFullName()
    End Function
    ''' <summary>
    ''' Deletes ALL favorite settings
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub clearFavorites()
        ' This applies to every row in the table and has no WHERE clause.
        Dim cmd As New Data.SQLite.SQLiteCommand("UPDATE melralin_contacts SET bool_favorite = 0", conn)
        cmd.ExecuteNonQuery()
    End Sub
#End Region
End Class
End Namespace
