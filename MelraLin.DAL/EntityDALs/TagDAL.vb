Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.Settings
Imports System.Data.SQLite

Namespace EntityDALs
    ''' <summary>
    ''' Data access for the tags table.
    ''' </summary>
    Public Class TagDAL
        Inherits BaseDAL(Of Tag)

#Region " Constructor "

        ''' <summary>
        ''' Constructor, set a field counters for base class
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            MyBase._fieldCount = 4
            ' Tags have no joined columns, so both counters are the same.
            MyBase._fieldCountWithJoins = MyBase._fieldCount
        End Sub

#End Region

#Region " Insert "

        ''' <summary>
        ''' Insert Entity in database
        ''' </summary>
        ''' <param name="ent">Tag instance</param>
        ''' <returns>Id of inserted record</returns>
        ''' <remarks></remarks>
        Public Function Insert(ByVal ent As Tag) As Integer

            'virtual method, called before execute
            Me.BeforeInsert(ent)

            ' The @created parameter is added only here. Update therefore never overwrites the
            ' creation time.
            Dim Id As Integer
            Using cmd As New SQLiteCommand
                cmd.CommandText = "INSERT INTO tags " & _
                        "        (name" & _
                        ",  modified" & _
                        ",  created) VALUES " & _
                        "(@name" & _
                        ", @modified" & _
                        ", @created)" & _
                        " "

                'call method AddParamaters where paramaters are added
                AddParamaters(ent, cmd)
                'add paramaters speciffic to insert
                cmd.Parameters.Add("@created", DbType.DateTime).Value = Date.Now

                ' AfterInsert receives the new row id, because ent.Id is not set by this method.
                Id = MyBase.ExecuteNonQueryReturnId(cmd)
                Me.AfterInsert(ent, Id)
            End Using
            Return Id
        End Function

#End Region

#Region " Update "

        ''' <summary>
        ''' Update Entity in database 
        ''' </summary>
        ''' <param name="ent">Tag instance</param>
        ''' <returns>Id of updated record</returns>
        ''' <remarks></remarks>
        Public Function Update(ByVal ent As Tag) As Integer

            'virtual method, called before execute
            Me.BeforeUpdate(ent)

            Dim Id As Integer
            Using cmd As New SQLiteCommand
                cmd.CommandText = "UPDATE tags SET" & _
                                  " name           = @name" & _
                                  ", modified       = @modified" & _
                                  " WHERE tagid    = @tagid"
                'call method AddParamaters where paramaters are added
                AddParamaters(ent, cmd)
                'add paramaters speciffic to update
                cmd.Parameters.Add("@tagid", DbType.Int32).Value = ent.Id

                ' The returned Id is ent.Id whether or not a row matched. An unknown id changes
                ' nothing and raises no error.
                MyBase.ExecuteNonQuery(cmd)
                Id = ent.Id
                Me.AfterUpdate(ent)
            End Using
            Return Id
        End Function

        ''' <summary>
        ''' Adds ent paramaters values to the sql comand
        ''' </summary>
        ''' <param name="ent">This entity instance holds values for paramaters</param>
        ''' <param name="cmd">This comand holds paramaters which are filled with values of ent</param>
        ''' <remarks></remarks>
        Private Sub AddParamaters(ByVal ent As Tag, ByVal cmd As SQLiteCommand)
            ' The name and modified parameters are shared by Insert and Update. The command text
            ' of each must keep using these exact parameter names.
            cmd.Parameters.Add("@name", DbType.String).Value = ent.Name
            ' The modified time is always stamped with the local time of the save, never taken
            ' from the entity.
            cmd.Parameters.Add("@modified", DbType.DateTime).Value = Date.Now
        End Sub
#End Region

#Region " Delete "

        ''' <summary>
        ''' Delete Entity in database by int id
        ''' </summary>
        ''' <param name="id">Id of record which will be deleted</param>
        ''' <remarks></remarks>
        Public Function Delete(ByVal id As Integer) As Boolean

            Using cmd As New SQLiteCommand
                cmd.CommandText = "DELETE FROM tags WHERE " & _
                "tagid = @tagid"
                cmd.Parameters.Add("@tagid", DbType.Int32).Value = id

                ' A DELETE that matches no row affects zero rows and does not fail.
                Return MyBase.ExecuteNonQuery(cmd) <> 0
            End Using
        End Function

#End Region

#Region " Exist "

        ''' <summary>
        ''' Checks is record with id exists in tags
        ''' </summary>
        ''' <param name="id">Id of record</param>
        ''' <returns>True if record with id exists</returns>
        ''' <remarks></remarks>
        Public Function Exists(ByVal id As Integer) As Boolean

            Dim num As Integer
            Using cmd As New SQLiteCommand
                cmd.CommandText = "SELECT count(*) FROM tags WHERE " & _
                "tagid = @tagid"
                cmd.Parameters.Add("@tagid", DbType.Int32).Value = id

                ' count(*) always returns one row, so the scalar is never Nothing.
                num = CInt(MyBase.ExecuteScalar(cmd))
            End Using
            Return num <> 0
        End Function

#End Region

#Region " Convert and Fill "

        ''' <summary>
        ''' Convert datareader to entity collection
        ''' </summary>
        ''' <param name="dr">Sql datareader</param>
        ''' <returns>Entity collection</returns>
        ''' <remarks></remarks>
        Friend Overrides Function Fill(dr As SQLiteDataReader) As Domain.Entities.IEntityCollection(Of Tag)
            Dim coll As New EntityCollection(Of Tag)

            While dr.Read
                ' The reader holds only tag columns, so the offset is 0.
                coll.Add(ConvertToEntityBase(dr, 0))
            End While

            Return coll
        End Function

        ''' <summary>
        ''' Convert datareader to entity
        ''' </summary>
        ''' <param name="dr">Sql datareader</param>
        ''' <param name="offset">Number of fields until entity values</param>
        ''' <returns>Tag entity instance</returns>
        ''' <remarks></remarks>
        Friend Overrides Function ConvertToEntityBase(dr As SQLiteDataReader, ByVal offset As Integer) As Tag
            ' Expected column order: id, name, modified, created, all shifted by offset. The id is
            ' read without a null check, so that column must never be NULL.
            Dim ent As New Tag()
            'sets Melralin.Domain.Entities.EntityBase fields
            ent._id = dr.GetInt32(0 + offset)
            If dr.IsDBNull(1 + offset) = False Then
                ent._name = dr.GetString(1 + offset)
            End If
            If dr.IsDBNull(2 + offset) = False Then
                ent._modified = dr.GetDateTime(2 + offset)
            End If
            If dr.IsDBNull(3 + offset) = False Then
                ent._created = dr.GetDateTime(3 + offset)
            End If
            Return ent
        End Function

#End Region

    End Class
End Namespace
