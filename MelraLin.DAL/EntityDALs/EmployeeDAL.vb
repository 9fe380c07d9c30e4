' Creates, updates, deletes, checks and loads employee rows stored in the jobs table, each tied to
' a parent Company and optionally to a contact and an email. Insert and Update share one parameter
' builder, which links the email only if EmailDAL confirms that its row exists. Loading expects a
' joined row in which the job's 11 columns come first, then the email columns, then the contact
' columns. The constructor's joined field count reflects that width.
Imports MelraLin.Domain.Entities
Imports System.Data.SQLite


Namespace EntityDALs
    Public Class EmployeeDAL
            Inherits BaseDAL(Of Employee)

            Public Sub New()
                Me._fieldCount = 11
                ' The joined width adds ContactDAL's full joined width and EmailDAL's plain count
                ' of 7, matching the order in which ConvertToEntityBase reads them.
                Me._fieldCountWithJoins = Me._fieldCount + New ContactDAL().FieldCountWithJoins + New EmailDAL().FieldCount
            End Sub

            'Create
            Public Function Insert(ByVal ent As Employee, ByVal entParent As Company) As Integer
                BeforeInsert(ent)

                Dim id As Integer
                Using cmd As New SQLiteCommand
                    ' created is added only on insert, and the row's companyid comes from
                    ' entParent rather than from ent.
                    cmd.CommandText = "INSERT INTO jobs         (companyid,  contactid,   title,  department,  Description,  emailid,  mobile,  phone,  modified,  created) VALUES (@companyid, @contactid,  @title, @department, @Description, @emailid, @mobile, @phone, @modified, @created) "

                    AddParamaters(ent, entParent, cmd)
                    cmd.Parameters.Add("@created", DbType.DateTime).Value = DateTime.Now

                    id = ExecuteNonQueryReturnId(cmd)
                    AfterInsert(ent, id)
                End Using

                Return id
            End Function

            Public Sub Update(ByVal ent As Employee, ByVal entParent As Company)
                BeforeUpdate(ent)

                Using cmd As New SQLiteCommand
                    cmd.CommandText = "UPDATE jobs SET companyid        = @companyid, contactid        = @contactid, title            = @title, department       = @department, Description      = @Description, mobile           = @mobile, phone            = @phone, emailid          = @emailid, modified         = @modified WHERE jobid      = @jobid"

                    AddParamaters(ent, entParent, cmd)

                    cmd.Parameters.Add("@jobid", DbType.Int32).Value = ent.Id

                    ' The affected row count is discarded, so updating an id with no row raises
                    ' nothing here.
                    ExecuteNonQuery(cmd)
                    AfterUpdate(ent)
                End Using

            End Sub

            Private Sub AddParamaters(ByVal ent As Employee, ByVal entParent As Company, ByVal cmd As SQLiteCommand)
                ' Requires ent.Contact and entParent to be set, because their Id is read directly.
                cmd.Parameters.Add("@contactid", DbType.Int32).Value = ent.Contact.Id
                cmd.Parameters.Add("@companyid", DbType.Int32).Value = entParent.Id

                cmd.Parameters.Add("@title", DbType.String).Value = ent.Title
                cmd.Parameters.Add("@department", DbType.String).Value = ent.Department
                cmd.Parameters.Add("@Description", DbType.String).Value = ent.Description
                cmd.Parameters.Add("@mobile", DbType.String).Value = ent.Mobile
                cmd.Parameters.Add("@phone", DbType.String).Value = ent.Phone
                cmd.Parameters.Add("@modified", DbType.DateTime).Value = DateTime.Now

                ' The email is linked only when it is set and its emails row exists; otherwise
                ' @emailid gets Nothing instead of the id.
                If ent.Email IsNot Nothing AndAlso _
                    New EmailDAL().Exists(ent.Email.Id) Then
                    cmd.Parameters.Add("@emailid", DbType.Int32).Value = ent.Email.Id
                Else
                    cmd.Parameters.Add("@emailid", DbType.Int32).Value = Nothing
                End If
            End Sub

            'Delete
            Public Function Delete(ByVal id As Integer) As Boolean
                Using cmd As New SQLiteCommand
                    cmd.CommandText = "DELETE FROM Jobs WHERE JobId = @JobId"

                    cmd.Parameters.Add("@JobId", DbType.Int32).Value = id
                    ' Returns True only when a jobs row was removed.
                    Return ExecuteNonQuery(cmd) <> 0
                End Using
            End Function


            Public Function Exists(ByVal id As Integer) As Boolean
                Dim result As Integer
                Using cmd As New SQLiteCommand
                    cmd.CommandText = "SELECT count(*) FROM Jobs WHERE JobId = @JobId"

                    cmd.Parameters.Add("@JobId", DbType.Int32).Value = id
                    result = CInt(ExecuteScalar(cmd))
                End Using

                Return result <> 0
            End Function

            'Load
            Friend Overrides Function Fill(ByVal dr As System.Data.SQLite.SQLiteDataReader) As MelraLin.Domain.Entities.IEntityCollection(Of Employee)
                Dim results As New EntityCollection(Of Employee)
                While dr.Read
                    results.Add(ConvertToEntityBase(dr, 0))
                End While
                Return results
            End Function

            ''' <summary>
            ''' Column layout from offset: job columns 0 to 10, then the email columns starting at
            ''' offset plus FieldCount, then the contact columns after those. Example with offset 0:
            ''' email columns are 11 to 17 and contact columns start at 18. Contact and email are
            ''' built only when the job's own columns 2 and 8 are not null.
            ''' </summary>
            Friend Overrides Function ConvertToEntityBase(ByVal dr As System.Data.SQLite.SQLiteDataReader, ByVal offset As Integer) As Employee
                Dim ent As New Employee
                Dim entDAL As New ContactDAL
                Dim entEmailDAL As New EmailDAL

                ent._id = dr.GetInt32(0 + offset)

                'Contact fields
                If Not dr.IsDBNull(2 + offset) Then ent._contact = entDAL.ConvertToEntityBase(dr, offset + Me.FieldCount + entEmailDAL.FieldCount)

                ' Column 1, the company id, is not read here.
                If Not dr.IsDBNull(3 + offset) Then ent._title = dr.GetString(3 + offset)
                If Not dr.IsDBNull(4 + offset) Then ent._department = dr.GetString(4 + offset)
                If Not dr.IsDBNull(5 + offset) Then ent._description = dr.GetString(5 + offset)
                If Not dr.IsDBNull(6 + offset) Then ent._phone = dr.GetString(6 + offset)
                If Not dr.IsDBNull(7 + offset) Then ent._mobile = dr.GetString(7 + offset)
                If Not dr.IsDBNull(8 + offset) Then ent._email = entEmailDAL.ConvertToEntityBase(dr, offset + Me.FieldCount)

                'Base values
                If Not dr.IsDBNull(9 + offset) Then ent._modified = dr.GetDateTime(9 + offset)
                If Not dr.IsDBNull(10 + offset) Then ent._created = dr.GetDateTime(10 + offset)

                Return ent
            End Function
        End Class

End Namespace
