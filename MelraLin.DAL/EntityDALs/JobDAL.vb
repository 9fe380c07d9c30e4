' Stores Job records in the jobs table, linking each one to its parent Contact, a Company and
' optionally an Email row, and rebuilds Job objects from joined query rows. Insert and Update bind
' the same parameters through AddParamaters. ConvertToEntityBase reads the 11 job fields, then
' delegates to EmailDAL for the fields that follow them and to CompanyDAL for the fields after the
' email block.
Imports System.Data.SQLite
Imports MelraLin.Domain.Entities

Namespace EntityDALs
    Public Class JobDAL
        Inherits MelraLin.DAL.BaseDAL(Of Job)

#Region "Constructor"
        Public Sub New()
            _fieldCount = 11
            ' A joined row holds the 11 job fields, then EmailDAL's own fields, then CompanyDAL's
            ' fields with its joins. The total is the width one job occupies in a joined row.
            _fieldCountWithJoins = _fieldCount + (New CompanyDAL).FieldCountWithJoins + (New EmailDAL).FieldCount
        End Sub
#End Region

#Region "Functions"

#Region "Insert"
        ''' <summary>
        ''' The contact id comes from entParent, not from the job, so a job is stored under
        ''' whichever contact is passed in. Returns the new row id.
        ''' </summary>
        Public Function Insert(ByVal ent As Job, ByVal entParent As Contact) As Integer

            BeforeInsert(ent)

            Dim cmd As SQLiteCommand
            Dim result As Integer

            cmd = New SQLiteCommand()

            ' Try/Finally disposes the command even when execution throws, as a Using block would.
            Try

                cmd.CommandText =
                    "INSERT INTO jobs " &
                    "        (companyid,  contactid,   title,  department,  Description,  emailid,  mobile,  phone,  modified,  created) " &
                    "VALUES (@companyid, @contactid,  @title, @department, @Description, @emailid, @mobile, @phone, @modified, @created) "


                AddParamaters(ent, entParent, cmd)
                cmd.Parameters.Add("@created", DbType.DateTime).Value = Date.Now
                result = ExecuteNonQueryReturnId(cmd)

                AfterInsert(ent, result)
            Finally
                If cmd IsNot Nothing Then
                    cmd.Dispose()
                End If
            End Try

            Return result

        End Function
#End Region

#Region "Update"

        ''' <summary>
        ''' Rewrites every column except created, again taking the contact id from entParent.
        ''' </summary>
        Public Sub Update(ByVal ent As Job, ByVal entParent As Contact)

            BeforeUpdate(ent)

            Using cmd As SQLiteCommand = New SQLiteCommand

                cmd.CommandText = "UPDATE jobs SET " &
                                    "companyid        = @companyid, " &
                                    "contactid        = @contactid, " &
                                    "title            = @title, " &
                                    "department       = @department, " &
                                    "Description      = @Description, " &
                                    "mobile           = @mobile, " &
                                    "phone            = @phone, " &
                                    "emailid          = @emailid, " &
                                    "modified         = @modified " &
                                  "WHERE jobid      = @jobid"
                AddParamaters(ent, entParent, cmd)
                cmd.Parameters.Add("@jobid", DbType.Int32).Value = ent.Id
                ExecuteNonQuery(cmd)

                AfterUpdate(ent)

            End Using

        End Sub
#End Region

#Region "Add Paramaters"

        Private Sub AddParamaters(ByVal ent As Job, ByVal entParent As Contact, ByVal cmd As SQLiteCommand)

            cmd.Parameters.Add("@contactid", DbType.Int32).Value = entParent.Id
            ' ent.Company must be set; a job without a company raises a NullReferenceException
            ' here, before any SQL runs.
            cmd.Parameters.Add("@companyid", DbType.Int32).Value = ent.Company.Id
            cmd.Parameters.Add("@title", DbType.String).Value = ent.Title
            cmd.Parameters.Add("@department", DbType.String).Value = ent.Department
            cmd.Parameters.Add("@Description", DbType.String).Value = ent.Description
            cmd.Parameters.Add("@mobile", DbType.String).Value = ent.Mobile
            cmd.Parameters.Add("@phone", DbType.String).Value = ent.Phone
            cmd.Parameters.Add("@modified", DbType.DateTime).Value = Date.Now

            ' The email id is bound only when the job has an email and that row exists in the
            ' database; otherwise the link is bound as Nothing. This costs an extra Exists query
            ' on each save.
            If ent.Email IsNot Nothing AndAlso (New EmailDAL).Exists(ent.Email.Id) Then
                cmd.Parameters.Add("@emailid", DbType.Int32).Value = ent.Email.Id
            Else
                cmd.Parameters.Add("@emailid", DbType.Int32).Value = Nothing
            End If

        End Sub

#End Region


#Region "Delete"

        ''' <summary>
        ''' Returns True only when at least one row was removed.
        ''' </summary>
        Public Function Delete(ByVal id As Integer) As Boolean

            Using cmd As SQLiteCommand = New SQLiteCommand()

                cmd.CommandText = "DELETE FROM Jobs WHERE JobId = @JobId"
                cmd.Parameters.Add("@JobId", DbType.Int32).Value = id
                Return ExecuteNonQuery(cmd) <> 0

            End Using
        End Function

#End Region


#Region "Exists"
        Public Function Exists(ByVal id As Integer) As Boolean

            Dim result As Integer

            Using cmd As SQLiteCommand = New SQLiteCommand()

                cmd.CommandText = "SELECT count(*) FROM Jobs WHERE JobId = @JobId"
                cmd.Parameters.Add("@JobId", DbType.Int32).Value = id
                ' The scalar count is converted implicitly to Integer, and a non-zero count means
                ' the job exists.
                result = ExecuteScalar(cmd)

            End Using

            Return result <> 0

        End Function
#End Region

        Friend Overrides Function Fill(ByVal dr As SQLiteDataReader) As IEntityCollection(Of Job)

            Dim ec As IEntityCollection(Of MelraLin.Domain.Entities.Job) = New EntityCollection(Of MelraLin.Domain.Entities.Job)

            While (dr.Read())
                ec.Add(ConvertToEntityBase(dr, 0))
            End While

            Return ec

        End Function


#Region "Convert To Entity"

        ''' <summary>
        ''' Field layout relative to offset: 0 id, 1 companyid, 2 contactid, 3 title, 4 department,
        ''' 5 description, 6 phone, 7 mobile, 8 emailid, 9 modified, 10 created. Field 2 is never
        ''' read, so the returned job carries no parent contact.
        ''' </summary>
        Friend Overrides Function ConvertToEntityBase(ByVal dr As SQLiteDataReader, ByVal offset As Integer) As Job

            Dim ent As Job = New Job
            Dim companyDal As CompanyDAL = New CompanyDAL
            Dim emailDal As EmailDAL = New EmailDAL

            ent._id = dr.GetInt32(0 + offset)

            If Not dr.IsDBNull(1 + offset) Then
                ' Company fields start after the job and email blocks. At offset 0, with an
                ' EmailDAL FieldCount of E, they begin at 11 + E. A NULL companyid leaves the
                ' company unset.
                ent._company = companyDal.ConvertToEntityBase(dr, offset + FieldCount + emailDal.FieldCount)
            End If

            If Not dr.IsDBNull(3 + offset) Then
                ent._title = dr.GetString(3 + offset)
            End If

            If Not dr.IsDBNull(4 + offset) Then
                ent._department = dr.GetString(4 + offset)
            End If

            If Not dr.IsDBNull(5 + offset) Then
                ent._description = dr.GetString(5 + offset)
            End If

            If Not dr.IsDBNull(6 + offset) Then
                ent._phone = dr.GetString(6 + offset)
            End If

            If Not dr.IsDBNull(7 + offset) Then
                ent._mobile = dr.GetString(7 + offset)
            End If

            If Not dr.IsDBNull(8 + offset) Then
                ' Email fields start right after the job fields, at offset + FieldCount (11 as set
                ' in the constructor).
                ent._email = emailDal.ConvertToEntityBase(dr, offset + FieldCount)
            End If

            If Not dr.IsDBNull(9 + offset) Then
                ent._modified = dr.GetDateTime(9 + offset)
            End If

            If Not dr.IsDBNull(10 + offset) Then
                ent._created = dr.GetDateTime(10 + offset)
            End If

            Return ent

        End Function
#End Region


#End Region

    End Class
End Namespace
