Imports System
Imports System.Linq
Imports System.Text
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.Settings
Imports System.Data.SQLite
Imports System.IO
Imports System.Drawing
Imports MelraLin.DAL.Helpers

Namespace EntityDALs
    ''' <summary>
    ''' Data access for the pictures table. The image bytes are loaded lazily and separately from
    ''' the other fields.
    ''' </summary>
    Public Class PictureDAL
        Inherits BaseDAL(Of Picture)

#Region " Constructor "

        ''' <summary>
        ''' Constructor, set a field counters for base class
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Nine columns, 0 to 8, as read by ConvertToEntityBase, the last being the usage
            ' count.
            MyBase._fieldCount = 9
            MyBase._fieldCountWithJoins = MyBase._fieldCount
        End Sub

#End Region

#Region " Insert "

        ''' <summary>
        ''' Insert Entity in database
        ''' </summary>
        ''' <param name="ent">Picture instance</param>
        ''' <returns>Id of inserted record</returns>
        ''' <remarks></remarks>
        Public Function Insert(ByVal ent As Picture) As Integer

            'virtual method, called before execute
            Me.BeforeInsert(ent)

            Dim Id As Integer
            Using cmd As New SQLiteCommand
                ' Insert requires ent.Picture to be set. The image is written in its RawFormat so
                ' that the stored bytes keep the original encoding; formats without an encoder are
                ' stored as PNG.
                Dim ms As New MemoryStream()
                ent.Picture.Save(ms, HelperImageFormat.StoreFormat(ent.Picture))

                cmd.CommandText = "INSERT INTO pictures " & _
                        "        (name" & _
                        ",  filename" & _
                        ",  extension" & _
                        ",  width" & _
                        ",  height" & _
                        ",  picture" & _
                        ",  modified" & _
                        ",  created) VALUES " & _
                        "(@name" & _
                        ", @filename" & _
                        ", @extension" & _
                        ", @width" & _
                        ", @height" & _
                        ", @picture" & _
                        ", @modified" & _
                        ", @created)" & _
                        " "

                'call method AddParamaters where paramaters are added
                AddParamaters(ent, cmd)
                'add paramaters speciffic to insert
                cmd.Parameters.Add("@created", DbType.DateTime).Value = Date.Now
                ' @picture is added only on insert. Update writes the image in a separate
                ' statement.
                cmd.Parameters.Add("@picture", DbType.Binary).Value = ms.ToArray()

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
        ''' <param name="ent">Picture instance</param>
        ''' <returns>Id of updated record</returns>
        ''' <remarks></remarks>
        Public Function Update(ByVal ent As Picture) As Integer

            'virtual method, called before execute
            Me.BeforeUpdate(ent)

            Dim Id As Integer
            Using cmd As New SQLiteCommand
                Dim ms As New MemoryStream()
                ' If Picture is Nothing, the stream stays empty and no picture statement is added.
                ' The stored image is then left unchanged.
                If ent.Picture IsNot Nothing Then
                    ent.Picture.Save(ms, HelperImageFormat.StoreFormat(ent.Picture))
                End If

                ' The trailing ";" lets a second statement be appended to the same command text.
                cmd.CommandText = "UPDATE pictures SET" & _
                                  " name         = @name" & _
                                  ", filename     = @filename" & _
                                  ", extension    = @extension" & _
                                  ", width        = @width" & _
                                  ", height       = @height" & _
                                  ", modified     = @modified" & _
                                  " WHERE pictureid     = @pictureid;"
                'call method AddParamaters where paramaters are added
                AddParamaters(ent, cmd)
                'add paramaters speciffic to update
                cmd.Parameters.Add("@pictureid", DbType.Int32).Value = ent.[Id]

                'set picture if not null
                If ent.Picture IsNot Nothing Then
                    ' This second UPDATE reuses the @pictureid parameter already added. Both
                    ' statements run in the single ExecuteNonQuery call below.
                    cmd.CommandText &= "UPDATE pictures SET" & _
                                       " picture         = @picture" & _
                                       " WHERE pictureid = @pictureid;"
                    cmd.Parameters.Add("@picture", DbType.Binary).Value = ms.ToArray()
                End If

                MyBase.ExecuteNonQuery(cmd)
                Id = ent.[Id]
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
        Private Sub AddParamaters(ByVal ent As Picture, ByVal cmd As SQLiteCommand)
            cmd.Parameters.Add("@name", DbType.String).Value = ent.Name
            cmd.Parameters.Add("@filename", DbType.String).Value = ent.FileName
            cmd.Parameters.Add("@extension", DbType.String).Value = ent.Extension
            ' Width and height come from ent.Size, not from the bitmap itself.
            cmd.Parameters.Add("@width", DbType.Int32).Value = ent.Size.Width
            cmd.Parameters.Add("@height", DbType.Int32).Value = ent.Size.Height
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
                cmd.CommandText = "DELETE FROM Pictures WHERE " & _
                "PictureId = @PictureId"
                cmd.Parameters.Add("@PictureId", DbType.Int32).Value = id

                MyBase.ExecuteNonQuery(cmd)
            End Using
            Return True
        End Function

#End Region

#Region " Exist "

        ''' <summary>
        ''' Checks is record with id exists in Pictures
        ''' </summary>
        ''' <param name="id">Id of record</param>
        ''' <returns>True if record with id exists</returns>
        ''' <remarks></remarks>
        Public Function Exists(ByVal id As Integer) As Boolean
            Dim num As Integer
            Using cmd As New SQLiteCommand
                cmd.CommandText = "SELECT count(*) FROM Pictures WHERE " & _
                "PictureId = @PictureId"
                cmd.Parameters.Add("@PictureId", DbType.Int32).Value = id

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
        Friend Overrides Function Fill(ByVal dr As SQLiteDataReader) As IEntityCollection(Of Picture)
            Dim coll As New EntityCollection(Of Picture)()

            While dr.Read()
                coll.Add(ConvertToEntityBase(dr, 0))
            End While

            Return coll
        End Function

        ''' <summary>
        ''' Convert datareader to entity
        ''' </summary>
        ''' <param name="dr">Sql datareader</param>
        ''' <param name="offset">Number of fields until entity values</param>
        ''' <returns>Picture entity instance</returns>
        ''' <remarks></remarks>
        Friend Overrides Function ConvertToEntityBase(ByVal dr As SQLiteDataReader, ByVal offset As Integer) As Picture
            Dim ent As Picture = Nothing
            ' ent is declared before the lambda so that the lambda captures the variable. The
            ' image is fetched only on first access, when _id has already been set below. No blob
            ' is read while listing pictures.
            ent = New Picture(New Lazy(Of Bitmap)(Function() GetPictureData(ent.Id)))
            'sets Melralin.Domain.Entities.EntityBase fields
            ent._id = dr.GetInt32(0 + offset)
            If dr.IsDBNull(1 + offset) = False Then
                ent._name = dr.GetString(1 + offset)
            End If
            If dr.IsDBNull(2 + offset) = False Then
                ent._filename = dr.GetString(2 + offset)
            End If
            If dr.IsDBNull(3 + offset) = False Then
                ent._extension = dr.GetString(3 + offset)
            End If
            If dr.IsDBNull(4 + offset) = False Then
                ent._size.Width = dr.GetInt32(4 + offset)
            End If
            If dr.IsDBNull(5 + offset) = False Then
                ent._size.Height = dr.GetInt32(5 + offset)
            End If
            If dr.IsDBNull(6 + offset) = False Then
                ent._modified = dr.GetDateTime(6 + offset)
            End If
            If dr.IsDBNull(7 + offset) = False Then
                ent._created = dr.GetDateTime(7 + offset)
            End If
            If dr.IsDBNull(8 + offset) = False Then
                ' The usage count is read here but never written by Insert or Update. It must come
                ' from the select query.
                ent._timesUsed = dr.GetInt32(8 + offset)
            End If
            Return ent
        End Function

#End Region

        ''' <summary>
        ''' Gets Bitmap of Picture by Id
        ''' </summary>
        ''' <param name="id">Id of entity</param>
        ''' <returns>bitmap fetched from db is bytes[]</returns>
        ''' <remarks></remarks>
        Public Function GetPictureData(ByVal id As Integer) As Bitmap
            Using cmd As New SQLiteCommand
                Dim query As New StringBuilder

                Dim picture As Bitmap = Nothing

                query.Append("SELECT Picture ")
                query.Append("FROM Pictures ")
                query.Append("WHERE PictureId = @PictureId")
                cmd.CommandText = query.ToString()

                cmd.Parameters.Add("@PictureId", DbType.Int32).Value = id

                ' Returns Nothing when no row has this id, and the method then returns Nothing.
                Dim obj = Me.ExecuteScalar(cmd)

                If obj IsNot Nothing Then
                    ' Image.FromStream needs its stream to stay open for the lifetime of the image, so
                    ' the MemoryStream is not disposed here. The stored bytes must decode to a raster
                    ' image for the cast to Bitmap.
                    picture = DirectCast(Image.FromStream(New MemoryStream(DirectCast(obj, Byte()))), Bitmap)
                End If
                Return picture
            End Using
        End Function
    End Class
End Namespace
