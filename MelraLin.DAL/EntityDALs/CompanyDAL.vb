Option Explicit On
Imports System.Data.SQLite
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.QueryObjects
Namespace EntityDALs

    ''' <summary>
    ''' Data Access Layer class for the Company entity
    ''' Contains methods to perform CRUD operations
    ''' </summary>
    Public Class CompanyDAL
        Inherits BaseDAL(Of Company)

#Region "Constructor"

        ''' <summary>
        ''' The two counts set here give the width of the company columns and of the whole joined
        ''' select. ConvertToEntityBase relies on these widths to find where the address and email
        ''' blocks start.
        ''' </summary>
        Public Sub New()
            'the 13 columns of the companies table
            _fieldCount = 13
            'the select adds the default address and the default email blocks, in that order
            _fieldCountWithJoins = _fieldCount + New AddressDAL().FieldCount + New EmailDAL().FieldCount
        End Sub

#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Calls BeforeInsert, binds the shared parameters and the created time, and runs the
        ''' insert. It passes the new id to AfterInsert and returns it.
        ''' </summary>
        Public Overloads Function Insert(ByVal ent As Company) As Integer
            BeforeInsert(ent)

            Dim id As Integer
            Using cmd As New SQLiteCommand
                ' companyid is not in the column list, so the database assigns it. AddParamaters
                ' fills eleven of the twelve placeholders, and @created is bound below.
                cmd.CommandText = "INSERT INTO companies         (name,  branche,  description,  comment,  phone,  fax,  website,  isfavorite,  addressid,  emailid,  modified,  created) VALUES (@name, @branche, @description, @comment, @phone, @fax, @website, @isfavorite, @addressid, @emailid, @modified, @created) "
                AddParamaters(ent, cmd)
                ' Created is bound only here, so Update leaves a row's creation time as it was.
                cmd.Parameters.Add("@created", DbType.DateTime).Value = DateTime.Now
                id = ExecuteNonQueryReturnId(cmd)
                AfterInsert(ent, id)
            End Using

            Return id
        End Function

        ''' <summary>
        ''' Returns the number of rows changed, which is 0 when no company has ent.Id.
        ''' </summary>
        Public Overloads Function Update(ByVal ent As Company) As Integer
            BeforeUpdate(ent)

            Dim rowsAffected As Integer
            Using cmd As New SQLiteCommand
                ' The created column is not in this statement, so an update keeps the original
                ' creation time.
                cmd.CommandText = "UPDATE companies SET name = @name, branche = @branche, description = @description, comment = @comment, phone = @phone, fax = @fax, website = @website, isfavorite = @isfavorite, addressid = @addressid, emailid = @emailid, modified = @modified WHERE companyid = @companyid"
                AddParamaters(ent, cmd)
                cmd.Parameters.Add("@companyid", DbType.Int32).Value = ent.Id
                rowsAffected = ExecuteNonQuery(cmd)
                AfterUpdate(ent)
            End Using

            Return rowsAffected
        End Function

        Private Sub AddParamaters(ByVal ent As Company, ByVal cmd As SQLiteCommand)
            cmd.Parameters.Add("@name", DbType.String).Value = ent.Name
            cmd.Parameters.Add("@branche", DbType.String).Value = ent.Branche
            cmd.Parameters.Add("@description", DbType.String).Value = ent.Description
            cmd.Parameters.Add("@comment", DbType.String).Value = ent.Comment
            cmd.Parameters.Add("@phone", DbType.String).Value = ent.Phone
            cmd.Parameters.Add("@fax", DbType.String).Value = ent.Fax
            cmd.Parameters.Add("@website", DbType.String).Value = ent.Website
            cmd.Parameters.Add("@isfavorite", DbType.Boolean).Value = ent.IsFavorite
            cmd.Parameters.Add("@modified", DbType.DateTime).Value = DateTime.Now
            ' As for contacts, a default link is written only when its row exists.
            If ent.DefaultAddress IsNot Nothing AndAlso New AddressDAL().Exists(ent.DefaultAddress.Id) Then
                ' Because of AndAlso, Exists is queried only when a default is set. Saving a
                ' company with both defaults set runs two extra count queries through new
                ' AddressDAL and EmailDAL instances.
                cmd.Parameters.Add("@addressid", DbType.Int32).Value = ent.DefaultAddress.Id
            Else
                cmd.Parameters.Add("@addressid", DbType.Int32).Value = Nothing
            End If
            If ent.DefaultEmail IsNot Nothing AndAlso New EmailDAL().Exists(ent.DefaultEmail.Id) Then
                cmd.Parameters.Add("@emailid", DbType.Int32).Value = ent.DefaultEmail.Id
            Else
                cmd.Parameters.Add("@emailid", DbType.Int32).Value = Nothing
            End If
        End Sub

        ''' <summary>
        ''' Returns True when any row was removed and False when no company has that id.
        ''' </summary>
        Public Function Delete(ByVal id As Integer) As Boolean
            Using cmd As New SQLiteCommand
                cmd.CommandText = "DELETE FROM companies WHERE companyid = @companyid"
                cmd.Parameters.Add("@companyid", DbType.Int32).Value = id
                Return ExecuteNonQuery(cmd) <> 0
            End Using
        End Function

        ''' <summary>
        ''' Counts the matching rows and returns True for any nonzero count.
        ''' </summary>
        Public Function Exists(ByVal id As Integer) As Boolean
            Dim tally As Integer
            Using cmd As New SQLiteCommand
                cmd.CommandText = "SELECT count(*) FROM companies WHERE companyid = @companyid"
                cmd.Parameters.Add("@companyid", DbType.Int32).Value = id
                tally = CInt(ExecuteScalar(cmd))
            End Using
            Return tally <> 0
        End Function

#End Region

#Region "Protected methods"

        ''' <summary>
        ''' The company columns start at position 0 of each row, and each Read gives one company in
        ''' result order.
        ''' </summary>
        Friend Overrides Function Fill(ByVal dr As SQLiteDataReader) As IEntityCollection(Of Company)
            Dim result As New EntityCollection(Of Company)()
            While dr.Read()
                result.Add(ConvertToEntityBase(dr, 0))
            End While
            Return result
        End Function

        ''' <summary>
        ''' Reads the 13 company columns from offset, then the default address block and the
        ''' default email block that follow them.
        ''' </summary>
        Friend Overrides Function ConvertToEntityBase(ByVal dr As SQLiteDataReader, ByVal offset As Integer) As Company
            ' A new set of query objects is made on each call. They are captured by the Lazy
            ' loaders below, so related addresses, emails, categories, tags and employees are
            ' queried only when each collection is first accessed.
            Dim addressQuery As New AddressQueryObject()
            Dim emailQuery As New EmailQueryObject()
            Dim categoryQuery As New CategoryQueryObject()
            Dim tagQuery As New TagQueryObject()
            Dim employeeQuery As New EmployeebQueryObject()
            ' Static locals in an instance method keep one AddressDAL and one EmailDAL per
            ' CompanyDAL instance, so they are reused across rows and calls.
            Static addressLayer As New AddressDAL()
            Static emailLayer As New EmailDAL()

            ' The lambdas capture item. By the time any Lazy value is read, the constructor has
            ' finished and item is assigned, so each query receives this company.
            Dim item As New Company(
                New Lazy(Of IEntityCollection(Of Address))(Function() addressQuery.GetEntitiesByCompany(item)),
                New Lazy(Of IEntityCollection(Of Email))(Function() emailQuery.GetEntitiesByCompany(item)),
                New Lazy(Of IEntityCollection(Of Category))(Function() categoryQuery.GetEntitiesByCompany(item)),
                New Lazy(Of IEntityCollection(Of Tag))(Function() tagQuery.GetEntitiesByCompany(item)),
                New Lazy(Of IEntityCollection(Of Employee))(Function() employeeQuery.GetEntitiesByCompany(item)))

            ' The id column is read without a NULL check.
            item._id = dr.GetInt32(0 + offset)
            If Not dr.IsDBNull(1 + offset) Then item._name = dr.GetString(1 + offset)
            If Not dr.IsDBNull(2 + offset) Then item._branche = dr.GetString(2 + offset)
            If Not dr.IsDBNull(3 + offset) Then item._Description = dr.GetString(3 + offset)
            If Not dr.IsDBNull(4 + offset) Then item._comment = dr.GetString(4 + offset)
            If Not dr.IsDBNull(5 + offset) Then item._phone = dr.GetString(5 + offset)
            If Not dr.IsDBNull(6 + offset) Then item._fax = dr.GetString(6 + offset)
            If Not dr.IsDBNull(7 + offset) Then item._website = dr.GetString(7 + offset)
            If Not dr.IsDBNull(8 + offset) Then item._isFavorite = dr.GetBoolean(8 + offset)
            ' The addressid column only decides whether the joined address block is parsed. With
            ' offset 0, that block starts at position 13, right after the company columns.
            If Not dr.IsDBNull(9 + offset) Then item._defaultAddress = addressLayer.ConvertToEntityBase(dr, offset + FieldCount)
            ' The email block follows the address block. It starts at offset + FieldCount +
            ' addressLayer.FieldCount, so a change to the address column count moves it.
            If Not dr.IsDBNull(10 + offset) Then item._defaultEmail = emailLayer.ConvertToEntityBase(dr, offset + FieldCount + addressLayer.FieldCount)
            ' Modified and created sit at the end of the company columns, at positions 11 and 12
            ' after offset.
            If Not dr.IsDBNull(11 + offset) Then item._modified = dr.GetDateTime(11 + offset)
            If Not dr.IsDBNull(12 + offset) Then item._created = dr.GetDateTime(12 + offset)

            Return item
        End Function

#End Region

    End Class
End Namespace
