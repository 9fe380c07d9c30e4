' Stores and loads search criteria belonging to a group, and creates, updates, deletes and loads
' email rows, all on SQLite. CriteriaDAL.Save replaces a group's criteria in one batched command
' inside a transaction, tagging each criterion with a numeric code for its generic value type.
' GetColumnsByKey reads the criteria back through a join that yields one row per value, and Fill
' and ConvertToEntityBase fold those rows back into typed criteria. EmailDAL builds parameterised
' commands and hands them to the BaseDAL helpers. It maps reader columns from a caller-given
' offset, so other DALs can read emails out of wider joined rows.
Imports System.Data.SQLite
Imports System.Data.Common
Imports System.Text

Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums

Namespace EntityDALs
    Public Class CriteriaDAL

#Region "Constants"
        ''' <summary>
        ''' GetCriteriaType writes these type codes to criteria.type and ConvertToEntityBase reads
        ''' them back, so both must use the same numbers; changing one would misread rows already
        ''' stored.
        ''' </summary>
        Private Const STRING_TYPE As Integer = 0
        Private Const INTEGER_TYPE As Integer = 1
        Private Const DATE_TYPE As Integer = 2
        Private Const BOOLEAN_TYPE As Integer = 3
#End Region

        ''' <summary>
        ''' Builds one SQL batch that first deletes every criterion of the group and then inserts
        ''' each entry of ents with its values. It runs the batch on a single connection inside a
        ''' transaction and returns the row count ExecuteNonQuery reports for it. An empty ents
        ''' still runs the delete, which clears the group.
        ''' </summary>
        Public Function Save(ByVal ents As IEnumerable(Of Critirea), ByVal key As Integer) As Integer
            Dim totalIdx As Integer = 0

            'Savegroup
            Using cnxn As DbConnection = SQLiteFactory.Instance.CreateConnection()
                cnxn.ConnectionString = Settings.Connection.ConnectionString
                cnxn.Open()

                Dim tran As DbTransaction = cnxn.BeginTransaction
                Using cmd As New SQLiteCommand
                    Try
                        cmd.Connection = cnxn

                        Dim sb As New StringBuilder()
                        'Remove orphaned data
                        sb.AppendLine(String.Format("DELETE FROM criteria WHERE groupid = @groupid;"))

                        ' totalIdx is passed to AddSaveValues by reference, so value parameters
                        ' advance it too and no two parameter names collide. Example: a first
                        ' criterion with two values uses @type_0, @value_0 and @value_1, which
                        ' leaves totalIdx at 3, so the second criterion uses @type_3.
                        For Each ent As Critirea In ents
                            sb.AppendLine(String.Format("INSERT INTO criteria (type,  field,  operator, groupid) VALUES (@type_{0}, @field_{0}, @operator_{0}, @groupid);", totalIdx))

                            cmd.Parameters.Add(String.Format("@type_{0}", totalIdx), DbType.Int32).Value = GetCriteriaType(ent)
                            cmd.Parameters.Add(String.Format("@field_{0}", totalIdx), DbType.String).Value = ent.Field
                            cmd.Parameters.Add(String.Format("@operator_{0}", totalIdx), DbType.Int32).Value = CInt(ent.Operator)

                            AddSaveValues(ent, cmd, sb, totalIdx)

                            totalIdx = totalIdx + 1
                        Next

                        cmd.Parameters.Add("@groupid", DbType.Int32).Value = key 'Set for local usage

                        ' The text is assigned only after the loop, once every statement and
                        ' parameter is known; the single @groupid parameter serves the delete and
                        ' every insert.
                        cmd.CommandText += sb.ToString
                        Save = cmd.ExecuteNonQuery()
                        tran.Commit()
                    Catch e As Exception
                        tran.Rollback()
                        Throw
                    End Try
                End Using
            End Using

        End Function


        ''' <summary>
        ''' Appends the value statements for the criterion whose insert was appended just before.
        ''' Each value row points at its criterion through MAX(CriteriaId), so this must follow that
        ''' insert directly. Each value's DbType is taken from the value's runtime type.
        ''' </summary>
        Private Sub AddSaveValues(ByVal ent As Critirea, ByRef cmd As SQLiteCommand, ByRef sb As StringBuilder, ByRef paramOffset As Integer)
            Dim typer As New Helpers.HelperTypeToDbType

            'Remove orphaned data
            sb.AppendLine(String.Format("DELETE FROM criteriavalues WHERE criteriaid = LAST_INSERT_ROWID();"))

            For Each o In ent.GetValues
                sb.AppendLine(String.Format("INSERT INTO criteriavalues (criteriaid, value) VALUES ((SELECT MAX(CriteriaId) FROM criteria), @value_{0});", paramOffset))
                cmd.Parameters.Add(String.Format("@value_{0}", paramOffset), typer.GetDbType(o)).Value = o
                paramOffset = paramOffset + 1
            Next
        End Sub

        ''' <summary>
        ''' Maps the criterion's generic argument to its stored type code; any other argument throws
        ''' NotSupportedException, which makes Save roll back.
        ''' </summary>
        Private Function GetCriteriaType(ByVal ent As Critirea) As Integer
            If TypeOf ent Is Critirea(Of String) Then
                Return STRING_TYPE
            ElseIf TypeOf ent Is Critirea(Of Integer) Then
                Return INTEGER_TYPE
            ElseIf TypeOf ent Is Critirea(Of DateTime) Then
                Return DATE_TYPE
            ElseIf TypeOf ent Is Critirea(Of Boolean) Then
                Return BOOLEAN_TYPE
            Else
                Throw New NotSupportedException()
            End If
        End Function


        ''' <summary>
        ''' ConvertToEntityBase may advance the reader past extra value rows, so each pass of this
        ''' loop consumes one criterion, not one row. Rows whose type column is null are skipped.
        ''' </summary>
        Friend Function Fill(ByVal dr As System.Data.SQLite.SQLiteDataReader) As IList(Of Critirea)
            Dim critieria As New List(Of Critirea)
            While dr.Read
                Dim c As Critirea = ConvertToEntityBase(dr, 0)
                If c IsNot Nothing Then critieria.Add(c)
            End While

            Return critieria
        End Function

        ''' <summary>
        ''' Expects these columns from offset on: type, field, operator, value count and one value,
        ''' in the order GetColumnsByKey selects them. Returns Nothing when the type column is null
        ''' and throws NotImplementedException for an unknown type code.
        ''' </summary>
        Friend Function ConvertToEntityBase(ByVal dr As System.Data.SQLite.SQLiteDataReader, ByVal offset As Integer) As Critirea
            If Not dr.IsDBNull(0 + offset) Then
                Dim ent As Critirea = Nothing
                Dim critType As Integer = dr.GetInt32(0 + offset)

                If critType = STRING_TYPE Then
                    ent = New Critirea(Of String)
                ElseIf critType = INTEGER_TYPE Then
                    ent = New Critirea(Of Integer)
                ElseIf critType = DATE_TYPE Then
                    ent = New Critirea(Of DateTime)
                ElseIf critType = BOOLEAN_TYPE Then
                    ent = New Critirea(Of Boolean)
                Else
                    Throw New NotImplementedException
                End If

                If Not dr.IsDBNull(1 + offset) Then ent._field = dr.GetString(1 + offset)
                If Not dr.IsDBNull(2 + offset) Then ent._operator = CType(dr.GetInt32(2 + offset), Operators)

                ' The join returns one row per value, each repeating the count, so the loop
                ' gathers that many values and calls Read between them but not after the last.
                ' Example: with a count of 3 it takes the value on the current row, reads two more
                ' rows and stops, so the caller's next Read reaches the following criterion. With
                ' a count of 0 the single joined row carries a null value and nothing is added.
                Dim valueCount As Integer = dr.GetInt32(3 + offset)
                While (valueCount <> 0)
                    ' Integer and boolean values are read as text and converted with CInt and
                    ' CBool, while dates are read with GetDateTime.
                    If critType = STRING_TYPE Then
                        CType(ent, Critirea(Of String)).Values.Add(dr.GetString(4 + offset))
                    ElseIf critType = INTEGER_TYPE Then
                        CType(ent, Critirea(Of Integer)).Values.Add(CInt(dr.GetString(4 + offset)))
                    ElseIf critType = DATE_TYPE Then
                        CType(ent, Critirea(Of DateTime)).Values.Add(dr.GetDateTime(4 + offset))
                    ElseIf critType = BOOLEAN_TYPE Then
                        CType(ent, Critirea(Of Boolean)).Values.Add(CBool(dr.GetString(4 + offset)))
                    Else
                        Throw New NotImplementedException
                    End If

                    valueCount -= 1
                    'If Not empty then read the values
                    If valueCount <> 0 Then dr.Read()
                End While

                Return ent
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Loads the criteria of parent's group. The correlated COUNT supplies the value count
        ''' ConvertToEntityBase needs, and the rows of one criterion must arrive next to each other
        ''' for its loop to gather them.
        ''' </summary>
        Friend Function GetColumnsByKey(ByVal parent As Group) As IList(Of Critirea)
            Dim results As New List(Of Critirea)
            Using cnxn As DbConnection = SQLiteFactory.Instance.CreateConnection()
                cnxn.ConnectionString = Settings.Connection.ConnectionString
                cnxn.Open()

                Using cmd As New SQLiteCommand
                    cmd.Connection = cnxn
                    cmd.CommandText = "SELECT c.Type, c.Field, c.Operator, (SELECT COUNT(*) FROM CriteriaValues  WHERE CriteriaId = c.CriteriaId), cv.Value FROM Criteria c LEFT JOIN CriteriaValues cv ON c.CriteriaId = cv.CriteriaId WHERE c.GroupId = @GroupId"

                    cmd.Parameters.Add("@GroupId", DbType.Int32).Value = parent.Id

                    Using dr As SQLiteDataReader = cmd.ExecuteReader()
                        results = Fill(dr)
                    End Using
                End Using
            End Using

            Return results
        End Function
    End Class
    Public Class EmailDAL
        Inherits BaseDAL(Of Email)

        Public Sub New()
            ' ConvertToEntityBase maps seven columns, and emails joins nothing, so the joined
            ' count is the same. EmployeeDAL uses this count to find email columns inside its
            ' joined rows.
            Me._fieldCount = 7
            Me._fieldCountWithJoins = Me._fieldCount
        End Sub

        'Create
        Public Function Insert(ByVal ent As Email) As Integer
            BeforeInsert(ent)

            Dim id As Integer
            Using cmd As New SQLiteCommand
                ' created is set only on insert, while AddParamaters stamps modified on both
                ' insert and update. The new row id from ExecuteNonQueryReturnId goes to
                ' AfterInsert and is then returned.
                cmd.CommandText = "INSERT INTO emails         (email,  Description,  modified,  created) VALUES (@email, @Description, @modified, @created) "

                AddParamaters(ent, cmd)
                cmd.Parameters.Add("@created", DbType.DateTime).Value = DateTime.Now

                id = ExecuteNonQueryReturnId(cmd)
                AfterInsert(ent, id)
            End Using

            Return id
        End Function

        'Update
        Public Function Update(ByVal ent As Email) As Integer
            BeforeUpdate(ent)

            Using cmd As New SQLiteCommand
                cmd.CommandText = "UPDATE emails SET email          = @email, Description    = @Description, modified       = @modified WHERE emailid  = @emailid"

                AddParamaters(ent, cmd)

                cmd.Parameters.Add("@emailid", DbType.Int32).Value = ent.Id

                ' Returns the affected row count, which is 0 when no row has ent.Id.
                Update = ExecuteNonQuery(cmd)
                AfterUpdate(ent)
            End Using
        End Function

        ''' <summary>
        ''' Binds the parameters shared by Insert and Update; modified always gets the current time.
        ''' </summary>
        Private Sub AddParamaters(ByVal ent As Email, ByVal cmd As SQLiteCommand)
            cmd.Parameters.Add("@email", DbType.String).Value = ent.Email
            cmd.Parameters.Add("@Description", DbType.String).Value = ent.Description
            cmd.Parameters.Add("@modified", DbType.DateTime).Value = DateTime.Now
        End Sub

        'Delete
        Public Function Delete(ByVal id As Integer) As Boolean
            Using cmd As New SQLiteCommand
                cmd.CommandText = "DELETE FROM emails WHERE emailid = @emailid"

                cmd.Parameters.Add("@emailid", DbType.Int32).Value = id
                Return ExecuteNonQuery(cmd) <> 0
            End Using
        End Function


        ''' <summary>
        ''' Counts rows with the id. EmployeeDAL calls this before linking an email to an employee.
        ''' </summary>
        Public Function Exists(ByVal id As Integer) As Boolean
            Dim result As Integer
            Using cmd As New SQLiteCommand
                cmd.CommandText = "SELECT count(*) FROM emails WHERE emailid = @emailid"

                cmd.Parameters.Add("@emailid", DbType.Int32).Value = id
                result = CInt(ExecuteScalar(cmd))
            End Using

            Return result <> 0
        End Function

        'Load
        Friend Overrides Function Fill(ByVal dr As System.Data.SQLite.SQLiteDataReader) As MelraLin.Domain.Entities.IEntityCollection(Of Email)
            Dim results As New EntityCollection(Of Email)
            While dr.Read
                results.Add(ConvertToEntityBase(dr, 0))
            End While
            Return results
        End Function

        ''' <summary>
        ''' Maps columns from offset: 0 id, 1 email, 3 description, 4 modified, 5 created, 6 times
        ''' used; column 2 is not read. A null column leaves its field at its default, but the id
        ''' column is read without a null check.
        ''' </summary>
        Friend Overrides Function ConvertToEntityBase(ByVal dr As System.Data.SQLite.SQLiteDataReader, ByVal offset As Integer) As Email
            Dim ent As New Email()

            ent._id = dr.GetInt32(0 + offset)
            If Not dr.IsDBNull(1 + offset) Then ent._email = dr.GetString(1 + offset)
            If Not dr.IsDBNull(3 + offset) Then ent._description = dr.GetString(3 + offset)

            If Not dr.IsDBNull(4 + offset) Then ent._modified = dr.GetDateTime(4 + offset)
            If Not dr.IsDBNull(5 + offset) Then ent._created = dr.GetDateTime(5 + offset)

            If Not dr.IsDBNull(6 + offset) Then ent._timesUsed = dr.GetInt32(6 + offset)

            Return ent
        End Function
    End Class
End Namespace
