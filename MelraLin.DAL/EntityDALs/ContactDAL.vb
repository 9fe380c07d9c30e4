Option Explicit On
Imports System.Data.SQLite
Imports System.Text
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.QueryObjects
Namespace EntityDALs

    ''' <summary>
    ''' Data Access Layer class for the Contact entity
    ''' Contains methods to perform CRUD operations
    ''' </summary>
    Public Class ContactDAL
        Inherits BaseDAL(Of Contact)

#Region "Constructor"

        ''' <summary>
        ''' Creates a new database access layer instance of a contact entity
        ''' </summary>
        Public Sub New()
            'initialize the field counters:
            'Same as all fields for Contact saved as entity in database suplyed in select
            _fieldCount = 27
            'indicates the number of fields the select will return
            _fieldCountWithJoins = _fieldCount + _
                New AddressDAL().FieldCount + 'is added to the select
                New EmailDAL().FieldCount + 'is added to the select
                New PictureDAL().FieldCount + 'is added to the select
                New JobDAL().FieldCountWithJoins 'the default job with its email and its company,
            'which is added as a join in the select.
        End Sub

#End Region

#Region "Public Methods"

        ''' <summary>
        '''     Inserts a new entity into the database.
        ''' </summary>
        ''' <param name="ent">
        '''     The entity to be inserted in the database.
        ''' </param>
        ''' <returns>
        '''	A integer value indicationg the number of rows inserted by the query.
        '''	</returns>
        Public Overloads Function Insert(ByVal ent As Contact) As Integer
            'Call the superclass to allow it to do what it needs
            BeforeInsert(ent)

            Dim rowsAffected As Integer

            'Set the query
            Using cmd As New SQLiteCommand
                ' The contact id is left out so the database assigns it. The 25 columns written
                ' here, plus the id and the age column, make up the 27 fields ConvertToEntityBase
                ' reads.
                cmd.CommandText = "INSERT INTO contacts         (firstname,  middlename,  lastname,  initialsmanual,  title,  nationality,  birthdate,  birthcountry,  birthplace,  gender,  nin,  fax,  phone,  mobile,  website,  im,  addressid,  emailid,  pictureid,  isfavorite,  comment,  bankaccount,  jobid, modified,  created) VALUES (@firstname, @middlename, @lastname, @initialsmanual, @title, @nationality, @birthdate, @birthcountry, @birthplace, @gender, @nin, @fax, @phone, @mobile, @website, @im, @addressid, @emailid, @pictureid, @isfavorite, @comment, @bankaccount, @jobid, @modified, @created) "
                AddParamaters(ent, cmd)
                ' Only Insert sets the creation time. The UPDATE text never touches the created
                ' column, so it keeps its first value.
                cmd.Parameters.Add("@created", DbType.DateTime).Value = DateTime.Now
                'execute it
                rowsAffected = ExecuteNonQueryReturnId(cmd)
                'Call the superclass giving it the changed entity and number of rows inserted
                AfterInsert(ent, rowsAffected)
            End Using

            'return a value
            Return rowsAffected

        End Function

        ''' <summary>
        '''     Updates an existing entity.
        ''' </summary>
        ''' <param name="ent">
        '''     The entity to be updated in the database.
        ''' </param>
        ''' <returns>
        '''	A integer value indicationg the number of rows updated by the query.
        '''	</returns>
        Public Overloads Function Update(ByVal ent As Contact) As Integer
            'Call the superclass to allow it to do what it needs
            BeforeUpdate(ent)
            'create local variables
            Dim rowsAffected As Integer
            Using cmd As New SQLiteCommand
                cmd.CommandText = "UPDATE contacts SET firstname       = @firstname, middlename      = @middlename, lastname        = @lastname, initialsmanual  = @initialsmanual, title           = @title, nationality     = @nationality, birthdate       = @birthdate, birthcountry    = @birthcountry, birthplace      = @birthplace, gender          = @gender, nin             = @nin, phone           = @phone, mobile          = @mobile, im              = @im, fax             = @fax, website         = @website, addressid       = @addressid, pictureid       = @pictureid, emailid         = @emailid, isfavorite      = @isfavorite, bankaccount     = @bankaccount, comment         = @comment,jobid           = @jobid,modified        = @modified WHERE contactid = @contactid"
                AddParamaters(ent, cmd)
                ' Added after the shared parameters because only the WHERE clause uses it.
                ' Parameters are bound by name, so their order against the SQL text does not
                ' matter.
                cmd.Parameters.Add("@contactid", DbType.Int32).Value = ent.Id
                'execute it
                rowsAffected = ExecuteNonQuery(cmd)
                'Call the superclass giving it the changed entity and number of rows inserted
                AfterUpdate(ent)
            End Using
            'return a value
            Return rowsAffected
        End Function

        ''' <summary>
        ''' Shared by Insert and Update, so every name added here must appear in both SQL texts.
        ''' Each default link below runs its own Exists query, so one save can make up to four
        ''' lookups before the write.
        ''' </summary>
        Private Sub AddParamaters(ByVal ent As Contact, ByVal cmd As SQLiteCommand)
            cmd.Parameters.Add("@firstname", DbType.String).Value = ent.Firstname
            cmd.Parameters.Add("@middlename", DbType.String).Value = ent.Middlename
            cmd.Parameters.Add("@lastname", DbType.String).Value = ent.Lastname
            cmd.Parameters.Add("@initialsmanual", DbType.String).Value = ent.Initials
            cmd.Parameters.Add("@title", DbType.String).Value = ent.Title
            cmd.Parameters.Add("@nationality", DbType.String).Value = ent.Nationality
            ' Date.MinValue is the unset value of a Date, so it is treated as no birth date rather
            ' than stored as a real date.
            If Not ent.BirthDate = Date.MinValue AndAlso Not ent.BirthDate.Equals(Date.MinValue) Then
                cmd.Parameters.Add("@birthdate", DbType.Date).Value = ent.BirthDate
            Else
                cmd.Parameters.Add("@birthdate", DbType.Date).Value = Nothing
            End If

            cmd.Parameters.Add("@birthcountry", DbType.String).Value = ent.BirthCountry
            cmd.Parameters.Add("@birthplace", DbType.String).Value = ent.BirthPlace
            ' The Gender enum is stored as its integer value and cast back to Gender when column
            ' 10 is read.
            cmd.Parameters.Add("@gender", DbType.Int32).Value = CInt(ent.Gender)
            cmd.Parameters.Add("@nin", DbType.String).Value = ent.NIN
            cmd.Parameters.Add("@fax", DbType.String).Value = ent.Fax
            cmd.Parameters.Add("@phone", DbType.String).Value = ent.Phone
            cmd.Parameters.Add("@mobile", DbType.String).Value = ent.Mobile
            cmd.Parameters.Add("@website", DbType.String).Value = ent.Website
            cmd.Parameters.Add("@im", DbType.String).Value = ent.IM
            cmd.Parameters.Add("@comment", DbType.String).Value = ent.Comment
            cmd.Parameters.Add("@bankaccount", DbType.String).Value = ent.BankAccount
            cmd.Parameters.Add("@isfavorite", DbType.Boolean).Value = ent.IsFavorite
            ' Set on every Insert and Update, so modified reflects the last save.
            cmd.Parameters.Add("@modified", DbType.DateTime).Value = DateTime.Now
            ' The link is only written when the referenced address row exists; a missing address
            ' leaves the link empty instead of pointing at no row.
            If Not ent.DefaultAddress Is Nothing AndAlso New AddressDAL().Exists(ent.DefaultAddress.Id) Then
                cmd.Parameters.Add("@addressid", DbType.Int32).Value = ent.DefaultAddress.Id
            Else
                cmd.Parameters.Add("@addressid", DbType.Int32).Value = Nothing
            End If
            ' Same rule as the address link, checked against the email table.
            If Not ent.DefaultEmail Is Nothing AndAlso New EmailDAL().Exists(ent.DefaultEmail.Id) Then
                cmd.Parameters.Add("@emailid", DbType.Int32).Value = ent.DefaultEmail.Id
            Else
                cmd.Parameters.Add("@emailid", DbType.Int32).Value = Nothing
            End If
            ' Same rule, checked against the job table.
            If Not ent.DefaultJob Is Nothing AndAlso New JobDAL().Exists(ent.DefaultJob.Id) Then
                cmd.Parameters.Add("@jobid", DbType.Int32).Value = ent.DefaultJob.Id
            Else
                cmd.Parameters.Add("@jobid", DbType.Int32).Value = Nothing
            End If
            ' Same rule, checked against the picture table.
            If Not ent.Picture Is Nothing AndAlso New PictureDAL().Exists(ent.Picture.Id) Then
                cmd.Parameters.Add("@pictureid", DbType.Int32).Value = ent.Picture.Id
            Else
                cmd.Parameters.Add("@pictureid", DbType.Int32).Value = Nothing
            End If
        End Sub

        ''' <summary>
        '''     Deletes an entity.
        ''' </summary>
        ''' <param name="id">
        '''     The identifier of the entity to be deleted from the database.
        ''' </param>
        ''' <returns>
        '''	A integer value indicationg the number of rows deleted by the query.
        '''	</returns>
        Public Function Delete(ByVal id As Integer) As Boolean
            'create return value
            Dim success As Boolean
            'create a DB command
            Using cmd As New SQLiteCommand
                'Set the query
                cmd.CommandText = "DELETE FROM contacts WHERE contactid = @contactid"
                cmd.Parameters.Add("@contactid", DbType.Int32).Value = id
                'execute it
                success = ExecuteNonQuery(cmd) > 0
            End Using
            'return a value
            Return success
        End Function

        ''' <summary>
        '''     Checks for existence of a specified entity in the database.
        ''' </summary>
        ''' <param name="id">
        '''     The identifier of the entity to be checked for existence.
        ''' </param>
        ''' <returns>
        ''' 	<c>true</c> if the entity exists, <c>false</c> otherwise.
        ''' </returns>
        Public Function Exists(ByVal id As Integer) As Boolean
            'create a tally
            Dim tally As Integer

            'Create a command
            Using cmd As New SQLiteCommand
                cmd.CommandText = "SELECT count(*) FROM contacts WHERE contactid = @contactid"
                cmd.Parameters.Add("@contactid", DbType.Int32).Value = id
                ' count(*) on the key gives 0 or 1, and converting the tally to Boolean makes 0
                ' false and 1 true.
                tally = CInt(ExecuteScalar(cmd))
            End Using

            'return a value
            Return tally

        End Function

#End Region

#Region "Protected methods"
        Friend Overrides Function Fill(ByVal dr As SQLiteDataReader) As IEntityCollection(Of Contact)
            'Create a new collection
            Dim result As New EntityCollection(Of Contact)()

            'Add items to it 
            While dr.Read()
                ' Contact columns lead each row, so the base offset is 0; the joined blocks follow
                ' at the offsets computed in ConvertToEntityBase.
                result.Add(ConvertToEntityBase(dr, 0))
            End While

            'return the collection
            Return result
        End Function

        ''' <summary>
        ''' Reads one contact from the current row, starting at the given column offset. The row
        ''' holds 27 contact columns, then the address, email, picture and job blocks in that order.
        ''' With offset 0 the address block starts at column 27 and the email block at column 39.
        ''' </summary>
        Friend Overrides Function ConvertToEntityBase(ByVal dr As SQLiteDataReader, ByVal offset As Integer) As Contact
            ' These query objects are captured by the Lazy lambdas below, so a contact's
            ' addresses, emails, categories, tags and jobs are only queried when that list is
            ' first used.
            Dim addressQuery As New AddressQueryObject()
            Dim emailQuery As New EmailQueryObject()
            Dim categoryQuery As New CategoryQueryObject()
            Dim tagQuery As New TagQueryObject()
            Dim jobQuery As New JobQueryObject()
            ' Static locals are created once per ContactDAL instance and reused for every row, so
            ' a large result does not build four helper layers per contact.
            Static addressLayer As New AddressDAL()
            Static emailLayer As New EmailDAL()
            Static pictureLayer As New PictureDAL()
            Static jobLayer As New JobDAL()

            'create an instance
            Dim item As New Contact(
                New Lazy(Of IEntityCollection(Of Address))(Function() addressQuery.GetEntitiesByContact(item)),
                New Lazy(Of IEntityCollection(Of Email))(Function() emailQuery.GetEntitiesByContact(item)),
                New Lazy(Of IEntityCollection(Of Category))(Function() categoryQuery.GetEntitiesByContact(item)),
                New Lazy(Of IEntityCollection(Of Tag))(Function() tagQuery.GetEntitiesByContact(item)),
                New Lazy(Of IEntityCollection(Of Job))(Function() jobQuery.GetEntitiesByContact(item)))

            'Fill data:
            item._id = dr.GetInt32(0 + offset)
            ' Null columns are skipped, so the field keeps its default instead of reading a null
            ' value.
            If Not dr.IsDBNull(1 + offset) Then item._firstname = dr.GetString(1 + offset)
            If Not dr.IsDBNull(2 + offset) Then item._middlename = dr.GetString(2 + offset)
            If Not dr.IsDBNull(3 + offset) Then item._lastname = dr.GetString(3 + offset)
            If Not dr.IsDBNull(4 + offset) Then item._initials = dr.GetString(4 + offset)
            If Not dr.IsDBNull(5 + offset) Then item._title = dr.GetString(5 + offset)
            If Not dr.IsDBNull(6 + offset) Then item._nationality = dr.GetString(6 + offset)
            If Not dr.IsDBNull(7 + offset) Then item._birthDate = dr.GetDateTime(7 + offset)
            If Not dr.IsDBNull(8 + offset) Then item._birthCountry = dr.GetString(8 + offset)
            If Not dr.IsDBNull(9 + offset) Then item._birthPlace = dr.GetString(9 + offset)
            If Not dr.IsDBNull(10 + offset) Then item._gender = CType(dr.GetInt32(10 + offset), Gender)
            If Not dr.IsDBNull(11 + offset) Then item._nin = dr.GetString(11 + offset)
            If Not dr.IsDBNull(12 + offset) Then item._phone = dr.GetString(12 + offset)
            If Not dr.IsDBNull(13 + offset) Then item._mobile = dr.GetString(13 + offset)
            If Not dr.IsDBNull(14 + offset) Then item._fax = dr.GetString(14 + offset)
            If Not dr.IsDBNull(15 + offset) Then item._website = dr.GetString(15 + offset)
            If Not dr.IsDBNull(16 + offset) Then item._im = dr.GetString(16 + offset)
            ' The picture id sits at column 17, before the address and email ids, but its joined
            ' block comes third, after the contact, address and email columns. A null id skips the
            ' block.
            If Not dr.IsDBNull(17 + offset) Then item._picture = pictureLayer.ConvertToEntityBase(dr, offset + FieldCount + addressLayer.FieldCount + emailLayer.FieldCount)
            ' The address block starts right after the 27 contact columns; for offset 0 that is
            ' column 27.
            If Not dr.IsDBNull(18 + offset) Then item._defaultAddress = addressLayer.ConvertToEntityBase(dr, offset + FieldCount)
            ' The email block follows the 12 address columns; for offset 0 that is column 39.
            If Not dr.IsDBNull(19 + offset) Then item._defaultEmail = emailLayer.ConvertToEntityBase(dr, offset + FieldCount + addressLayer.FieldCount)
            If Not dr.IsDBNull(20 + offset) Then item._comment = dr.GetString(20 + offset)
            If Not dr.IsDBNull(21 + offset) Then item._isFavorite = dr.GetBoolean(21 + offset)
            If Not dr.IsDBNull(22 + offset) Then item._backAccount = dr.GetString(22 + offset)
            ' The job block comes last, after the picture columns. Changing the width of any
            ' earlier block shifts this offset and the constructor's joined total.
            If Not dr.IsDBNull(23 + offset) Then item._defaultJob = jobLayer.ConvertToEntityBase(dr, offset + FieldCount + addressLayer.FieldCount + emailLayer.FieldCount + pictureLayer.FieldCount)
            If Not dr.IsDBNull(24 + offset) Then item._modified = dr.GetDateTime(24 + offset)
            If Not dr.IsDBNull(25 + offset) Then item._created = dr.GetDateTime(25 + offset)
            ' Age is never written by Insert or Update, so this column comes from the select
            ' itself.
            If Not dr.IsDBNull(26 + offset) Then item._age = dr.GetInt32(26 + offset)

            Return item
        End Function

#End Region

    End Class
End Namespace
