Imports System
Imports System.Text
Imports System.Data.Common
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Query
Imports MelraLin.DAL.Settings

Imports System.Data.SQLite
Imports MelraLin.Domain.Enums

Namespace EntityDALs
    ''' <summary>
    ''' Stores grid column layouts under a group key. It opens its own connection rather than using
    ''' a base DAL.
    ''' </summary>
    Public Class ColumnDAL

#Region " Constructor "

        ''' <summary>
        ''' Constructor
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()

        End Sub

#End Region

#Region " Insert "

        ''' <summary>
        ''' Replace entites with the same Key in database. Entities are deleted and replaced with entites in ents.
        ''' </summary>
        ''' <param name="ents">Collection of columns which will be inserted</param>
        ''' <param name="key">Group id of the columns</param>
        ''' <remarks></remarks>
        Public Function Save(ByVal ents As IEntityCollection(Of EntityColumn), ByVal key As Integer) As Integer
            ' The delete and the re-inserts run in one transaction. A failure rolls back and
            ' leaves the previous layout in place.
            Using conn As DbConnection = SQLiteFactory.Instance.CreateConnection()
                conn.ConnectionString = Connection.ConnectionString
                conn.Open()
                Dim trans As DbTransaction = conn.BeginTransaction()

                Using cmd As New SQLiteCommand
                    Try
                        cmd.Connection = conn
                        Dim query As New StringBuilder
                        ' Deleting first makes Save a full replacement. An empty ents collection
                        ' clears the group's layout.
                        query.AppendLine(String.Format("DELETE FROM columns WHERE " & _
                                                       "groupid = @groupid;"))

                        Dim paramCount As Integer = 0
                        For Each ent In ents
                            query.AppendLine(String.Format("INSERT INTO columns " & _
                                                           "(width" & _
                                                           ", field" & _
                                                           ", groupid) VALUES " & _
                                                           "(@width_{0}" & _
                                                           ", @field_{0}" & _
                                                           ", @groupid);", paramCount))

                            cmd.Parameters.Add(String.Format("@width_{0}", paramCount), DbType.Int32).Value = ent.Width
                            ' The field is stored as the integer value of the EntityColumns enum.
                            cmd.Parameters.Add(String.Format("@field_{0}", paramCount), DbType.Int32).Value = ent.Field
                            paramCount += 1
                        Next
                        ' A single @groupid parameter is shared by the DELETE and every INSERT.
                        cmd.Parameters.Add("@groupid", DbType.Int32).Value = key

                        cmd.CommandText &= query.ToString()
                        Dim result As Integer = cmd.ExecuteNonQuery()

                        trans.Commit()
                        Return result
                    Catch ex As Exception
                        trans.Rollback()
                        ' Throw without an argument rethrows and keeps the original stack trace.
                        Throw
                    End Try
                End Using
            End Using
        End Function

#End Region

#Region " Convert and Fill "

        ''' <summary>
        ''' Convert datareader to entity collection
        ''' </summary>
        ''' <param name="dr">Sql datareader</param>
        ''' <returns>Entity collection</returns>
        ''' <remarks></remarks>
        Friend Function Fill(ByVal dr As SQLiteDataReader) As IEntityCollection(Of EntityColumn)
            Dim coll As New EntityCollection(Of EntityColumn)()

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
        ''' <returns>EntityColumn instance</returns>
        ''' <remarks></remarks>
        Friend Function ConvertToEntityBase(ByVal dr As SQLiteDataReader, ByVal offset As Integer) As EntityColumn
            Dim ent As New EntityColumn()
            'sets Melralin.Domain.Entities.EntityBase fields
            ent._id = dr.GetInt32(0 + offset)
            ent._width = dr.GetInt32(1 + offset)
            ' The integer is cast back to EntityColumns. Values outside the enum still convert,
            ' without an error.
            ent._field = DirectCast(dr.GetInt32(2 + offset), EntityColumns)

            Return ent
        End Function

#End Region

        ''' <summary>
        ''' Selects columns by key
        ''' </summary>
        ''' <param name="key">Column key</param>
        ''' <returns>Entity collection of columns which contains search key</returns>
        ''' <remarks></remarks>
        Friend Function GetColumnsByKey(ByVal key As Integer) As IEntityCollection(Of EntityColumn)
            Dim coll As New EntityCollection(Of EntityColumn)
            Using conn As DbConnection = SQLiteFactory.Instance.CreateConnection()
                conn.ConnectionString = Connection.ConnectionString
                conn.Open()
                Using cmd As New SQLiteCommand
                    cmd.Connection = conn
                    ' SELECT * relies on the table's column order being id, width, field, as read
                    ' in ConvertToEntityBase.
                    cmd.CommandText = "SELECT * FROM " & _
                                      "Columns " & _
                                      "WHERE GroupId = @GroupId"
                    cmd.Parameters.Add("@GroupId", DbType.Int32).Value = key

                    Using dr As SQLiteDataReader = cmd.ExecuteReader()
                        ' If no rows match, the result is an empty collection, not Nothing.
                        coll = Fill(dr)
                        ' A loaded layout is no change: later edits must mark its owner dirty.
                        coll.MarkClean()
                    End Using
                End Using
            End Using

            Return coll
        End Function

    End Class

End Namespace
