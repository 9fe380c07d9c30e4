' Stores pictures as JPEG blobs in melralin_pictures and maps them to Picture objects. Picture
' carries the row's fields and uses m_ID 0 to mean the picture is not yet stored. Save inserts or
' updates through PictureFunctions.saveGroup and keeps the returned id, while Delete removes the
' row and resets the id. PictureFunctions does the writes, deletes and existence checks, and also
' clears the picture reference on contacts when a picture is removed. PictureSelections runs the
' queries and turns each row back into a Picture, decoding the blob into a Bitmap.
Imports System.Data
Imports System.Data.SQLite
Imports System.Drawing
Imports System.IO
Imports MelraLin.Lib.Database.Connection
Imports System.Drawing.Imaging
Imports MelraLin.Lib.Contacts

Namespace Pictures
#Region "Classes"
''' <summary>
''' Class voor een afbeelding
''' </summary>
Public Class Picture
    ''' <summary>
    ''' Zero marks a picture that has no database row, and Save, Delete and Exists all branch on it.
    ''' These Friend fields are filled directly by PictureSelections and read directly by
    ''' PictureFunctions.
    ''' </summary>
    Friend m_ID As Integer = 0
    Friend m_Display_name As String = Nothing
    Friend m_Filename As String = Nothing
    ''' <summary>
    ''' Loaded from the picture_size column, which saveGroup fills with the length of the encoded
    ''' JPEG bytes, not the size of the source file.
    ''' </summary>
    Friend m_Filesize As Long = Nothing
    Friend m_Picture As Bitmap = Nothing

    Public Sub New()

    End Sub
    Public Sub New(ByVal Picture As Bitmap)
        m_Picture = Picture
    End Sub

    Public ReadOnly Property getId() As Integer
        Get
            Return Me.m_ID
        End Get
    End Property

    Public Property Name() As String
        Get
            Return m_Display_name
        End Get
        Set(ByVal value As String)
            ' The value is passed through QueryFunctions.validateStringInput before it is kept;
            ' Filename does the same.
            m_Display_name = QueryFunctions.validateStringInput(value)
        End Set
    End Property

    Public Property Filename() As String
        Get
            Return m_Filename
        End Get
        Set(ByVal value As String)
            m_Filename = QueryFunctions.validateStringInput(value)
        End Set
    End Property

    Public ReadOnly Property getFilesize() As Integer
        Get
            ' CInt narrows the Long size to Integer and raises an OverflowException for values
            ' above Integer.MaxValue.
            Return CInt(m_Filesize)
        End Get
    End Property

    Public Property Picture() As Bitmap
        Get
            Return m_Picture
        End Get
        Set(ByVal value As Bitmap)
            m_Picture = value
        End Set
    End Property

    Public Function Save() As Integer
        ' An unsaved picture (id 0) is inserted and receives the new row id; otherwise its row is
        ' updated and the id stays the same.
        If m_ID = 0 Then
            m_ID = PictureFunctions.saveGroup(Me, PictureFunctions.saveTypes.Insert)
        Else
            m_ID = PictureFunctions.saveGroup(Me, PictureFunctions.saveTypes.Update)
        End If
        Return m_ID
    End Function
    Public Sub Delete()
        PictureFunctions.deletePicture(m_ID)
        ' Resetting the id to 0 makes a later Save insert a fresh row and makes Exists return
        ' False without querying.
        m_ID = 0
    End Sub
    Public Function Exists() As Boolean
        ' A zero id answers False without a database call.
        If m_ID = 0 Then
            Return False
        End If
        Return PictureFunctions.existsPicture(m_ID)
    End Function
    Public Function getContactsByPicture() As ContactCollection
        Return ContactSelections.selectContactsByPicture(m_ID)
    End Function
    Public Overrides Function ToString() As String
        Return m_Display_name
    End Function
End Class

''' <summary>
''' Class dat zichzelf beheert.. Zou ook op List(Of Picture) kunnen gebaseerd worden.. Voor de extra functionaliteit is er evenwel voor gekozen om een niewe class te maken 
''' </summary>
Public Class PictureCollection
    Inherits List(Of Picture)

    Public Overloads Sub Add(ByVal pictureId As Integer)
        ' Loads the picture through selectPicture, so an id with no row adds an empty Picture with
        ' id 0 rather than adding nothing.
        Me.Add(PictureSelections.selectPicture(pictureId))
    End Sub
    Public Function GetIdList() As List(Of Integer)
        Dim returnList As New List(Of Integer)
        For Each picture As Picture In Me
            returnList.Add(picture.m_ID)
        Next
        Return returnList
    End Function
End Class
#End Region

Public Class PictureFunctions
    Enum saveTypes
        Insert
        Update
    End Enum

    ''' <summary>
    ''' Runs the write and, for an insert, the id lookup inside one transaction. Returns the new
    ''' picture_id after an insert, or the unchanged m_ID after an update.
    ''' </summary>
    Public Shared Function saveGroup(ByVal objPicture As Picture, ByVal type As saveTypes) As Integer
        Dim returnID As Integer
        Dim cmd As SQLiteCommand
        Dim memorystream As MemoryStream


        Using transaction As SQLiteTransaction = conn.BeginTransaction
            cmd = New SQLiteCommand(conn)

            'Foto opslaan
            If type = saveTypes.Insert Then
                cmd.CommandText = "INSERT INTO melralin_pictures (picture_displayname, picture_filename, picture_size, picture_picture)VALUES(@picture_displayname, @picture_filename, @picture_size, @picture_picture)"
            Else
                ' An update on a picture with id 0 stops here before any write, and disposing the
                ' uncommitted transaction then discards it.
                If objPicture.m_ID = 0 Then Throw New Exception("Picture must be inserted first, does not yet exist in database")
                ' The id is appended to the SQL text as a number rather than bound as a parameter.
                cmd.CommandText = "UPDATE melralin_pictures SET picture_displayname = @picture_displayname, picture_filename = @picture_filename, picture_size = @picture_size, picture_picture = @picture_picture WHERE picture_id=" & objPicture.m_ID
            End If

            'Afbeelding omvetrn in Byte array => stream => save
            memorystream = New MemoryStream
            ' The bitmap is always re-encoded as JPEG whatever its source format, so m_Picture
            ' must be set; a Nothing bitmap fails here before any row is written.
            objPicture.m_Picture.Save(memorystream, ImageFormat.Jpeg)

            'Parameters bepalen
            cmd.Parameters.Add("@picture_displayname", DbType.String).Value = objPicture.m_Display_name
            cmd.Parameters.Add("@picture_filename", DbType.String).Value = objPicture.m_Filename
            ' The stored size is the encoded JPEG length: a bitmap that encodes to 52,000 bytes
            ' stores 52000, whatever the size of the original file.
            cmd.Parameters.Add("@picture_size", DbType.Int64).Value = memorystream.Length
            cmd.Parameters.Add("@picture_picture", DbType.Binary).Value = memorystream.ToArray()
            cmd.ExecuteNonQuery()

            returnID = objPicture.m_ID
            If type = saveTypes.Insert Then
                ' Reuses the same command on the same connection before the commit, so
                ' LAST_INSERT_ROWID returns the id SQLite assigned to the row inserted just above.
                cmd.CommandText = "SELECT LAST_INSERT_ROWID()"
                returnID = CInt(cmd.ExecuteScalar)
            End If


            transaction.Commit()
        End Using

        Return returnID
    End Function

    Public Shared Sub deletePicture(ByVal objPicture As Picture)
        deletePicture(objPicture.getId)
    End Sub
    Public Shared Sub deletePicture(ByVal id As Integer)
        ' Both statements run in one command. The picture row is removed, and every contact that
        ' pointed to it is set to picture_id 0, so no contact keeps the removed id. A missing id
        ' changes nothing.
        Dim cmd As New SQLiteCommand("DELETE FROM melralin_pictures WHERE picture_id=@picture_id; UPDATE melralin_contacts SET picture_id=0 WHERE picture_id=@picture_id", conn)
        cmd.Parameters.Add("@picture_id", DbType.Int32).Value = id
        cmd.ExecuteNonQuery()
    End Sub
    Public Shared Sub deletePicture(ByVal objPictures As PictureCollection)
        deletePicture(objPictures.GetIdList)
    End Sub
    Public Shared Sub deletePicture(ByVal ids As List(Of Integer))
        If ids.Count = 0 Then Exit Sub 'Stop als de lijst leeg is
        ' The same makeInClause text filters both the delete and the contact reset, with the ids
        ' inserted into the SQL text rather than bound as parameters.
        Dim cmd As New SQLiteCommand("DELETE FROM melralin_pictures WHERE " & QueryFunctions.makeInClause("picture_id", ids) & "; UPDATE melralin_contacts SET picture_id=0 WHERE " & QueryFunctions.makeInClause("picture_id", ids), conn)
        cmd.ExecuteNonQuery()
    End Sub

    Public Shared Function existsPicture(ByVal objPicture As Picture) As Boolean
        Return existsPicture(objPicture.getId)
    End Function
    Public Shared Function existsPicture(ByVal id As Integer) As Boolean
        Dim cmd As New SQLiteCommand("SELECT count(picture_id) FROM melralin_pictures WHERE picture_id=@ID ", conn)
        cmd.Parameters.Add("@ID", DbType.Int32).Value = id
        ' A count above zero means the row exists.
        Return CInt(cmd.ExecuteScalar) <> 0
    End Function

    ''' <summary>
    ''' get een verwijzing naar n contact
    ''' </summary>
    Public Shared Function getContactsByPicture(ByVal objImage As Picture) As ContactCollection
        Return getContactsByPicture(objImage.m_ID)
    End Function

    ''' <summary>
    ''' get een verwijzing naar n contact
    ''' </summary>
    Public Shared Function getContactsByPicture(ByVal pictureId As Integer) As ContactCollection
        Return ContactSelections.selectContactsByPicture(pictureId)
    End Function
End Class

Public Class PictureSelections

#Region "Convert"
    ''' <summary>
    ''' Reads columns by position from SELECT *, so it relies on melralin_pictures keeping the order
    ''' id, display name, filename, size, picture. Only non-NULL columns are copied, and the reader
    ''' is disposed when the loop ends.
    ''' </summary>
    Private Shared Function convertToPictureCollection(ByVal reader As SQLiteDataReader) As PictureCollection
        Dim results As New PictureCollection
        Using reader
            While reader.Read
                Dim result_new As New Picture

                'Picture Database en Collection verbinden
                With result_new
                    .m_ID = CInt(reader.GetInt32(0))
                    If Not reader.IsDBNull(1) Then .m_Display_name = reader.GetString(1)
                    If Not reader.IsDBNull(2) Then .m_Filename = reader.GetString(2)
                    If Not reader.IsDBNull(3) Then .m_Filesize = CInt(reader.GetInt32(3))
                    ' The blob becomes a MemoryStream and then an Image cast to Bitmap. The stream
                    ' is left open, as GDI+ requires for an image loaded from a stream.
                    If Not reader.IsDBNull(4) Then .m_Picture = CType(Image.FromStream(New System.IO.MemoryStream(CType(reader.GetValue(4), Byte()))), Bitmap) 'Byte Array => Stream
                End With

                results.Add(result_new)
            End While
        End Using
        Return results
    End Function
#End Region

#Region "Select Functions"
    '=====================================
    'SELECTION COUNTS
    '=====================================
    Public Shared Function selectPictureCount() As Integer
        Dim cmd As New SQLiteCommand("SELECT count(picture_id) FROM melralin_pictures", conn)
        Return CInt(cmd.ExecuteScalar)
    End Function

    '=====================================
    'Gooi ALLE groepen terug
    '=====================================
    Public Shared Function selectAll() As PictureCollection
        Return convertToPictureCollection(selectAllRaw())
    End Function
    Public Shared Function selectAllRaw() As SQLiteDataReader
        Dim cmd As New SQLiteCommand("SELECT * FROM melralin_pictures", conn)
        Return cmd.ExecuteReader
    End Function

    '=====================================
    'Selecteerd Eentje
    '=====================================
    Public Shared Function selectPicture(ByVal id As Integer) As Picture
        Dim returnList As PictureCollection = convertToPictureCollection(selectPictureRaw(id))
        ' A missing id returns a new empty Picture with id 0 instead of Nothing, whereas the list
        ' overload below returns Nothing for an empty list.
        If returnList.Count = 0 Then
            Return New Picture
        End If
        Return returnList(0)
    End Function

    Public Shared Function selectPicture(ByVal ids As List(Of Integer)) As PictureCollection
        If ids.Count = 0 Then
            Return Nothing
        End If
        Return convertToPictureCollection(selectPictureRaw(ids))
    End Function
    Public Shared Function selectPictureRaw(ByVal pictureId As Integer) As SQLiteDataReader
        Dim cmd As New SQLiteCommand("SELECT * FROM melralin_pictures WHERE picture_id = @pictureId ORDER BY lower(picture_displayname)", conn)
        cmd.Parameters.Add("@pictureId", DbType.Int32).Value = pictureId
        Return cmd.ExecuteReader
    End Function
    Public Shared Function selectPictureRaw(ByVal ids As List(Of Integer)) As SQLiteDataReader
        If ids.Count = 0 Then Return Nothing
        ' The IN filter text from makeInClause is placed into the SQL by String.Format.
        Dim cmd As New SQLiteCommand(String.Format("SELECT * FROM melralin_pictures WHERE {0} ORDER BY lower(picture_displayname)", QueryFunctions.makeInClause("picture_id", ids)), conn)
        Return cmd.ExecuteReader
    End Function

    '=====================================
    'Selecteerd ongebruikte Pictures
    '=====================================
    Public Shared Function selectPicturesUnused() As PictureCollection
        Return convertToPictureCollection(selectPicturesUnusedRaw())
    End Function
    Public Shared Function selectPicturesUnusedRaw() As SQLiteDataReader
        ' A picture counts as unused when no row in melralin_contacts has its picture_id.
        Dim cmd As New SQLiteCommand("SELECT * FROM melralin_pictures p WHERE (SELECT count(picture_id) FROM melralin_contacts c WHERE c.picture_id = p.picture_id) = 0", conn)
        Return cmd.ExecuteReader
    End Function
#End Region

End Class
End Namespace
