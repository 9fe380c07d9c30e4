Option Explicit On
Imports System.Data.SQLite
Imports System.Text
Imports MelraLin.Domain.Entities
Namespace EntityDALs

    ''' <summary>
    ''' Data Access Layer class for the Address entity
    ''' Contains methods to perform CRUD operations
    ''' </summary>
    Public Class AddressDAL
        Inherits BaseDAL(Of Address)

#Region "Constructor"

        ''' <summary>
        ''' Creates a new database access layer instance of a address entity
        ''' </summary>
        Public Sub New()
            'initialize the field counters:
            'Same as all fields for Address saved as entity in database suplyed in select
            _fieldCount = 12
            'indicates the number of fields the select will return
            _fieldCountWithJoins = _fieldCount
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
        Public Overloads Function Insert(ByVal ent As Address) As Integer
            'Call the superclass to allow it to do what it needs
            BeforeInsert(ent)

            Dim rowsAffected As Integer

            'Set the query
            Using cmd As New SQLiteCommand
                ' The address id is left out so the database assigns it. The 10 columns written
                ' here, plus the id and the times-used column, make up the 12 fields
                ' ConvertToEntityBase reads.
                cmd.CommandText = "INSERT INTO addresses         (street,  number,  postal,  city,  region,  country,  postoffice,  additionalinfo,  modified,  created) VALUES (@street, @number, @postal, @city, @region, @country, @postoffice, @additionalinfo, @modified, @created) "
                AddParamaters(ent, cmd)
                ' Only Insert sets created. The UPDATE text leaves that column out, so it keeps
                ' its first value.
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
        Public Overloads Function Update(ByVal ent As Address) As Integer
            'Call the superclass to allow it to do what it needs
            BeforeUpdate(ent)
            'create local variables
            Dim rowsAffected As Integer
            Using cmd As New SQLiteCommand
                cmd.CommandText = "UPDATE addresses SET street         = @street, number         = @number, postal         = @postal, city           = @city, region         = @region, country        = @country, postoffice     = @postoffice, additionalinfo = @additionalinfo,modified       = @modified WHERE addressId    = @addressId"
                AddParamaters(ent, cmd)
                ' Added after the shared parameters because only the WHERE clause uses it. Binding
                ' is by name, not by position.
                cmd.Parameters.Add("@addressId", DbType.Int32).Value = ent.Id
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
        ''' Modified is set to the current time on each save.
        ''' </summary>
        Private Sub AddParamaters(ByVal ent As Address, ByVal cmd As SQLiteCommand)
            cmd.Parameters.Add("@street", DbType.String).Value = ent.Street
            cmd.Parameters.Add("@number", DbType.String).Value = ent.Number
            cmd.Parameters.Add("@postal", DbType.String).Value = ent.Postal
            cmd.Parameters.Add("@city", DbType.String).Value = ent.City
            cmd.Parameters.Add("@region", DbType.String).Value = ent.Region
            cmd.Parameters.Add("@country", DbType.String).Value = ent.Country
            cmd.Parameters.Add("@postoffice", DbType.String).Value = ent.PostOffice
            cmd.Parameters.Add("@additionalinfo", DbType.String).Value = ent.AdditionalInfo
            cmd.Parameters.Add("@modified", DbType.DateTime).Value = DateTime.Now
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
                cmd.CommandText = "DELETE FROM addresses WHERE addressId = @addressId"
                cmd.Parameters.Add("@addressId", DbType.Int32).Value = id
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
                cmd.CommandText = "SELECT count(*) FROM addresses WHERE addressId = @addressId"
                cmd.Parameters.Add("@addressId", DbType.Int32).Value = id
                ' count(*) on the key gives 0 or 1, and converting the tally to Boolean makes 0
                ' false and 1 true.
                tally = CInt(ExecuteScalar(cmd))
            End Using

            'return a value
            Return tally

        End Function

#End Region

#Region "Protected methods"
        Friend Overrides Function Fill(ByVal dr As SQLiteDataReader) As IEntityCollection(Of Address)
            'Create a new collection
            Dim result As New EntityCollection(Of Address)()

            'Add items to it 
            While dr.Read()
                ' Offset 0 because this reader holds only address columns. ContactDAL calls
                ' ConvertToEntityBase with its own offset instead.
                result.Add(ConvertToEntityBase(dr, 0))
            End While

            'return the collection
            Return result
        End Function

        ''' <summary>
        ''' Reads 12 columns starting at offset. When ContactDAL calls it for a contact at offset 0,
        ''' it passes 27 and reads columns 27 to 38, leaving the rest of the row to the caller.
        ''' </summary>
        Friend Overrides Function ConvertToEntityBase(ByVal dr As SQLiteDataReader, ByVal offset As Integer) As Address
            'create an instance
            Dim item As New Address()

            'Fill data:
            item._id = dr.GetInt32(0 + offset)
            ' Each column is optional. A null leaves the field at its default instead of being
            ' read as a string.
            If Not dr.IsDBNull(1 + offset) Then item._street = dr.GetString(1 + offset)
            If Not dr.IsDBNull(2 + offset) Then item._number = dr.GetString(2 + offset)
            If Not dr.IsDBNull(3 + offset) Then item._postal = dr.GetString(3 + offset)
            If Not dr.IsDBNull(4 + offset) Then item._city = dr.GetString(4 + offset)
            If Not dr.IsDBNull(5 + offset) Then item._region = dr.GetString(5 + offset)
            If Not dr.IsDBNull(6 + offset) Then item._country = dr.GetString(6 + offset)
            If Not dr.IsDBNull(7 + offset) Then item._postoffice = dr.GetString(7 + offset)
            If Not dr.IsDBNull(8 + offset) Then item._additionalLine = dr.GetString(8 + offset)
            If Not dr.IsDBNull(9 + offset) Then item._modified = dr.GetDateTime(9 + offset)
            If Not dr.IsDBNull(10 + offset) Then item._created = dr.GetDateTime(10 + offset)
            ' Times used is never written by Insert or Update, so this column comes from the
            ' select itself.
            If Not dr.IsDBNull(11 + offset) Then item._timesUsed = dr.GetInt32(11 + offset)

            Return item
        End Function

#End Region

    End Class
End Namespace
