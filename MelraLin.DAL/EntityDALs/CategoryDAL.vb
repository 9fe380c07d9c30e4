Imports System.Data.SQLite
Imports System.Drawing
Imports MelraLin.Domain.Entities

Namespace EntityDALs
    ''' <summary>
    ''' Data access for the categories table. The colour is stored as its ARGB integer.
    ''' </summary>
    Public Class CategoryDAL
        Inherits BaseDAL(Of Category)

        Public Sub New()
            ' id, name, color, modified, created, and the usage count of the select
            MyBase._fieldCount = 6
            ' No joined blocks follow a category's six columns, so the width with joins equals the
            ' width of one category, the offset of any block after it.
            MyBase._fieldCountWithJoins = MyBase._fieldCount
        End Sub

        ''' <summary>
        ''' BeforeInsert raises the saving flag; AfterInsert stores the new id on the entity, clears
        ''' the flag and marks it clean.
        ''' </summary>
        Public Function Insert(ByVal ent As Category) As Integer
            Me.BeforeInsert(ent)

            Dim Id As Integer
            Using cmd As New SQLiteCommand
                cmd.CommandText = "INSERT INTO categories (name, color, modified, created) VALUES (@name, @color, @modified, @created)"
                AddParamaters(ent, cmd)
                ' Created is bound only here, so Update never changes it.
                cmd.Parameters.Add("@created", DbType.DateTime).Value = Date.Now
                ' The insert and last_insert_rowid run on one connection, so the id is the row
                ' this command made.
                Id = MyBase.ExecuteNonQueryReturnId(cmd)
                Me.AfterInsert(ent, Id)
            End Using
            Return Id
        End Function

        ''' <summary>
        ''' Returns the entity's own id, not the affected row count, so an id with no row still ends
        ''' marked clean.
        ''' </summary>
        Public Function Update(ByVal ent As Category) As Integer
            Me.BeforeUpdate(ent)

            Using cmd As New SQLiteCommand
                cmd.CommandText = "UPDATE categories SET name = @name, color = @color, modified = @modified WHERE categoryid = @categoryid"
                AddParamaters(ent, cmd)
                cmd.Parameters.Add("@categoryid", DbType.Int32).Value = ent.Id
                ' The affected row count is ignored, so a missing row does not fail.
                MyBase.ExecuteNonQuery(cmd)
                Me.AfterUpdate(ent)
            End Using
            Return ent.Id
        End Function

        Private Sub AddParamaters(ByVal ent As Category, ByVal cmd As SQLiteCommand)
            cmd.Parameters.Add("@name", DbType.String).Value = ent.Name
            ' ToArgb packs alpha, red, green and blue into one signed integer; opaque red, FF FF
            ' 00 00, is stored as -65536.
            cmd.Parameters.Add("@color", DbType.Int32).Value = ent.Color.ToArgb
            cmd.Parameters.Add("@modified", DbType.DateTime).Value = Date.Now
        End Sub

        Public Function Delete(ByVal id As Integer) As Boolean
            Using cmd As New SQLiteCommand
                cmd.CommandText = "DELETE FROM categories WHERE categoryid = @categoryid"
                cmd.Parameters.Add("@categoryid", DbType.Int32).Value = id
                ' True when at least one row was removed, false for an unknown id.
                Return MyBase.ExecuteNonQuery(cmd) <> 0
            End Using
        End Function

        Public Function Exists(ByVal id As Integer) As Boolean
            Dim num As Integer
            Using cmd As New SQLiteCommand
                cmd.CommandText = "SELECT count(*) FROM categories WHERE categoryid = @categoryid"
                cmd.Parameters.Add("@categoryid", DbType.Int32).Value = id
                ' count(*) always returns one row, so the scalar is never Nothing here.
                num = CInt(MyBase.ExecuteScalar(cmd))
            End Using
            Return num <> 0
        End Function

        Friend Overrides Function Fill(ByVal dr As SQLiteDataReader) As IEntityCollection(Of Category)
            Dim coll As New EntityCollection(Of Category)
            While dr.Read
                ' Category rows carry no leading columns, so each is read at offset 0.
                coll.Add(ConvertToEntityBase(dr, 0))
            End While
            Return coll
        End Function

        ''' <summary>
        ''' Columns from offset: id, name, color, modified, created, times used.
        ''' </summary>
        Friend Overrides Function ConvertToEntityBase(ByVal dr As SQLiteDataReader, ByVal offset As Integer) As Category
            Dim ent As New Category()
            ' The id is read without a NULL check, so it must be present.
            ent._id = dr.GetInt32(0 + offset)
            If Not dr.IsDBNull(1 + offset) Then ent._name = dr.GetString(1 + offset)
            ' FromArgb reverses ToArgb, so the stored colour, alpha included, comes back
            ' unchanged.
            If Not dr.IsDBNull(2 + offset) Then ent._color = Color.FromArgb(dr.GetInt32(2 + offset))
            If Not dr.IsDBNull(3 + offset) Then ent._modified = dr.GetDateTime(3 + offset)
            If Not dr.IsDBNull(4 + offset) Then ent._created = dr.GetDateTime(4 + offset)
            ' A NULL usage count leaves the field at its default.
            If Not dr.IsDBNull(5 + offset) Then ent._timesUsed = dr.GetInt32(5 + offset)
            Return ent
        End Function

    End Class
End Namespace
