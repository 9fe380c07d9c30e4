Imports MelraLin.Domain.Entities
Imports System.Data.SQLite
Imports System.IO
Imports MelraLin.DAL.Helpers

Namespace EntityDALs

    Public Class IconDAL
        Inherits MelraLin.DAL.BaseDAL(Of Icon)


#Region "Constructor"
        Public Sub New()
            ' Five columns: id, name, image bytes, modified, created.
            _fieldCount = 5
            ' There are no joined tables, so a joined read also holds just these five icon
            ' columns.
            _fieldCountWithJoins = _fieldCount
        End Sub
#End Region


#Region "Functions"


#Region "Insert"
        ''' <summary>
        ''' The hooks run around the insert: BeforeInsert gets the entity before the command is
        ''' built, and AfterInsert gets it together with the value from ExecuteNonQueryReturnId,
        ''' which is also what Insert returns.
        ''' </summary>
        Public Function Insert(ByVal ent As Icon) As Integer

            BeforeInsert(ent)

            Dim result As Integer

            Using cmd As SQLiteCommand = New SQLiteCommand()

                cmd.CommandText =
                    "INSERT INTO icons " &
                    "        (name,  icon,  modified,  created) " &
                    "VALUES (@name, @icon, @modified, @created) "
                AddParamaters(ent, cmd)
                ' Only Insert sets the creation time. Update leaves it unchanged.
                cmd.Parameters.Add("@created", DbType.DateTime).Value = Date.Now
                result = ExecuteNonQueryReturnId(cmd)

                AfterInsert(ent, result)

            End Using

            Return result
        End Function
#End Region

#Region "Update"

        Public Function Update(ByVal ent As Icon) As Integer

            BeforeUpdate(ent)

            Using cmd As SQLiteCommand = New SQLiteCommand

                cmd.CommandText =
                    "UPDATE icons SET " &
                    "name           = @name, " &
                    "icon           = @icon, " &
                    "modified       = @modified " &
                    "WHERE iconid   = @iconid"
                AddParamaters(ent, cmd)
                ' @iconid is added after the shared parameters. Parameters bind by name, so their
                ' order does not matter.
                cmd.Parameters.Add("@iconid", DbType.Int32).Value = ent.Id
                ' Assigning to the function name makes Update return whatever ExecuteNonQuery
                ' gives back.
                Update = ExecuteNonQuery(cmd)

                AfterUpdate(ent)

            End Using

        End Function
#End Region

#Region "Add Paramaters"

        Private Sub AddParamaters(ByVal ent As Icon, ByVal cmd As SQLiteCommand)


            ' ent.Icon must not be Nothing. Saving in the image's own RawFormat keeps its original
            ' encoding in the stored bytes; formats without an encoder are stored as PNG.
            Dim ms = New MemoryStream()
            ent.Icon.Save(ms, HelperImageFormat.StoreFormat(ent.Icon))

            cmd.Parameters.Add("@name", DbType.String).Value = ent.Name
            cmd.Parameters.Add("@icon", DbType.Binary).Value = ms.ToArray
            ' The modified time is reset to the current time on every insert and every update.
            cmd.Parameters.Add("@modified", DbType.DateTime).Value = Date.Now

        End Sub

#End Region

#Region "Delete"

        Public Function Delete(ByVal id As Integer) As Boolean

            Using cmd As SQLiteCommand = New SQLiteCommand()

                cmd.CommandText = "DELETE FROM icons WHERE iconid = @iconid"
                cmd.Parameters.Add("@iconid", DbType.Int32).Value = id
                ' The result is True only when ExecuteNonQuery returns a nonzero value. For
                ' example, a result of 0 for an unknown id gives False.
                Return ExecuteNonQuery(cmd) <> 0

            End Using
        End Function

#End Region


#Region "Exists"
        Public Function Exists(ByVal id As Integer) As Boolean

            Dim result As Integer

            Using cmd As SQLiteCommand = New SQLiteCommand()

                cmd.CommandText = "SELECT count(*) FROM icons WHERE iconid = @iconid"
                cmd.Parameters.Add("@iconid", DbType.Int32).Value = id
                result = ExecuteScalar(cmd)

            End Using

            ' Any nonzero count counts as existing, so this does not depend on how many rows share
            ' the id.
            Return result <> 0

        End Function
#End Region

        ''' <summary>
        ''' Each row is read from offset 0 because a plain icon query puts the icon columns first.
        ''' </summary>
        Friend Overrides Function Fill(ByVal dr As SQLiteDataReader) As IEntityCollection(Of Icon)

            Dim ec As IEntityCollection(Of MelraLin.Domain.Entities.Icon) = New EntityCollection(Of MelraLin.Domain.Entities.Icon)

            While (dr.Read())
                ec.Add(ConvertToEntityBase(dr, 0))
            End While

            Return ec

        End Function

#Region "Convert To Entity"

        ''' <summary>
        ''' The offset lets a joined row hold the icon block at any position. For example, with
        ''' offset 3 the id is read from column 3 and created from column 7.
        ''' </summary>
        Friend Overrides Function ConvertToEntityBase(ByVal dr As SQLiteDataReader, ByVal offset As Integer) As Icon

            Dim ent As Icon = New Icon

            ' The id is read without a DBNull check, so that column must always hold a value.
            ent._Id = dr.GetInt32(0 + offset)

            If Not dr.IsDBNull(1 + offset) Then
                ent._name = dr.GetString(1 + offset)
            End If

            ' The column value must be a Byte array, or DirectCast throws. A NULL image leaves
            ' ent.Icon unset.
            If Not dr.IsDBNull(2 + offset) Then
                ' The stream is left open on purpose, because GDI+ needs the source stream for the
                ' whole life of the bitmap.
                ent.Icon = Bitmap.FromStream(New IO.MemoryStream(DirectCast(dr.GetValue(2 + offset), Byte())))
            End If

            If Not dr.IsDBNull(3 + offset) Then
                ent._modified = dr.GetDateTime(3 + offset)
            End If

            If Not dr.IsDBNull(4 + offset) Then
                ent._created = dr.GetDateTime(4 + offset)
            End If

            Return ent

        End Function
#End Region


#End Region

    End Class
End Namespace
