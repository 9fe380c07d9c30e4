Imports System.Data.Common
Imports System.Data.SQLite
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.QueryObjects

''' <summary>
''' Base of every entity DAL: the column counts of its rows, the reads of a query object's rows,
''' and the commands, each run on its own connection to the open address book.
''' </summary>
Public MustInherit Class BaseDAL(Of T As EntityBase)

    ''' <summary>
    ''' Number of columns of one entity in a row; the offset of the block that follows it.
    ''' </summary>
    Protected _fieldCount As Integer
    ''' <summary>
    ''' Number of columns the entity's select returns, its joined blocks included.
    ''' </summary>
    Protected _fieldCountWithJoins As Integer

    Public ReadOnly Property FieldCount As Integer
        Get
            Return _fieldCount
        End Get
    End Property

    Public ReadOnly Property FieldCountWithJoins As Integer
        Get
            Return _fieldCountWithJoins
        End Get
    End Property

    Friend MustOverride Function Fill(ByVal dr As SQLiteDataReader) As IEntityCollection(Of T)

    Friend MustOverride Function ConvertToEntityBase(ByVal dr As SQLiteDataReader, ByVal offset As Integer) As T

    ''' <summary>
    ''' Runs the query object's command and reads its rows. The collection comes back clean, so a
    ''' later change to it marks its owner dirty.
    ''' </summary>
    Friend Function Fill(ByVal qo As BaseQueryObject(Of T)) As IEntityCollection(Of T)
        Using cmd As SQLiteCommand = qo.GetSqlCommand()
            Using cnn As DbConnection = OpenConnection()
                cmd.Connection = CType(cnn, SQLiteConnection)
                Using dr As SQLiteDataReader = cmd.ExecuteReader()
                    Dim result As IEntityCollection(Of T) = Fill(dr)
                    result.MarkClean()
                    Return result
                End Using
            End Using
        End Using
    End Function

#Region " Commands "

    Private Shared Function OpenConnection() As DbConnection
        Dim cnn As DbConnection = SQLiteFactory.Instance.CreateConnection()
        cnn.ConnectionString = Settings.Connection.ConnectionString
        cnn.Open()
        Return cnn
    End Function

    Protected Function ExecuteNonQuery(ByVal cmd As SQLiteCommand) As Integer
        ' A batch built from an empty list has no statement to run.
        If String.IsNullOrWhiteSpace(cmd.CommandText) Then Return 0
        Using cnn As DbConnection = OpenConnection()
            cmd.Connection = CType(cnn, SQLiteConnection)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' The first column of the first row, Nothing when there is no row or it holds NULL.
    ''' </summary>
    Protected Function ExecuteScalar(ByVal cmd As SQLiteCommand) As Object
        Using cnn As DbConnection = OpenConnection()
            cmd.Connection = CType(cnn, SQLiteConnection)
            Dim result As Object = cmd.ExecuteScalar()
            If IsDBNull(result) Then Return Nothing
            Return result
        End Using
    End Function

    ''' <summary>
    ''' Runs an insert and returns the id of the row it made.
    ''' </summary>
    Protected Function ExecuteNonQueryReturnId(ByVal cmd As SQLiteCommand) As Integer
        Using cnn As DbConnection = OpenConnection()
            cmd.Connection = CType(cnn, SQLiteConnection)
            cmd.ExecuteNonQuery()
            Using idCmd As New SQLiteCommand("SELECT last_insert_rowid()", CType(cnn, SQLiteConnection))
                Return CInt(idCmd.ExecuteScalar())
            End Using
        End Using
    End Function

#End Region

#Region " Before and after steps "

    Protected Overridable Sub BeforeInsert(ByVal ent As T)
        ent._saving = True
    End Sub

    Protected Overridable Sub AfterInsert(ByVal ent As T, ByVal id As Integer)
        ent._id = id
        ent._saving = False
        ent.MarkClean()
    End Sub

    Protected Overridable Sub BeforeUpdate(ByVal ent As T)
        ent._saving = True
    End Sub

    Protected Overridable Sub AfterUpdate(ByVal ent As T)
        ent._saving = False
        ent.MarkClean()
    End Sub

#End Region

End Class
