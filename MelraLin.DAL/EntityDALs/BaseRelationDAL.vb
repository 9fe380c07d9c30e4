' Stores many-to-many link rows between an owner entity and related entities in a SQLite mapping
' table. Each subclass sets the table name, the two id column names and a DAL for the related
' entity type in its constructor. These values must be set before any method runs, because they
' are written straight into the SQL text. Insert and Delete put one statement per entity into a
' single command and run it once. Reading rows is passed on to the wrapped DAL.
Imports System.Text
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.Settings
Imports System.Data.SQLite

Namespace EntityDALs
''' <summary>
''' This class is designed for inheritence and can not be used directly.
''' </summary>
''' <typeparam name="EntityBaseOne">Main Entity Type</typeparam>
''' <typeparam name="EntityBaseToMany">Relation Entity Type</typeparam>
''' <remarks>EntityBaseOne many to many EntityBaseToMany</remarks>
    Public Class BaseRelationDAL(Of EntityBaseOne As EntityBase, EntityBaseToMany As EntityBase)
        Inherits BaseDAL(Of EntityBaseToMany)

#Region " Fields and Properties "

        ''' <summary>
        ''' DAL for the related entity type. Fill and ConvertToEntityBase forward to it, so rows are
        ''' read with that DAL's column layout. If it is left as Nothing, those calls throw a
        ''' NullReferenceException.
        ''' </summary>
        Friend Property BaseDAL() As BaseDAL(Of EntityBaseToMany)

        ''' <summary>
        ''' Placed into the SQL as given, so subclasses pass bracketed names such as
        ''' "[ContactAddressMap]".
        ''' </summary>
        Friend Property TableName() As String

        ''' <summary>
        ''' Used both as the owner id column and as the prefix of the parameter names, so it must
        ''' also be a valid parameter name.
        ''' </summary>
        Friend Property EntityBaseOneColumnName() As String

        Friend Property EntityBaseToManyColumnName() As String

#End Region

#Region " Methods "

        ''' <summary>
        ''' Builds one INSERT OR IGNORE per non-null entity, so a row that breaks a table constraint
        ''' is skipped instead of failing the batch. Null entries in the list are passed over.
        ''' </summary>
        Public Overridable Sub Insert(EntityList As IEnumerable(Of EntityBaseToMany), EntityBase As EntityBaseOne)
            Dim query As New StringBuilder
            Dim paramCount As Integer

            Using cmd As New SQLiteCommand
                For Each dal As EntityBaseToMany In EntityList
                    If dal IsNot Nothing Then
                        ' The check runs while the text is still being built, before anything
                        ' executes. A zero id anywhere therefore aborts the whole batch with no
                        ' row written.
                        If dal.Id = 0 Or EntityBase.Id = 0 Then
                            Throw New Exception("One of the entities has ID = 0, make sure both entities are saved in the database")
                        End If
                        ' With ContactAddressDAL and paramCount 2, this appends "INSERT OR IGNORE
                        ' INTO [ContactAddressMap] (ContactId , AddressId) VALUES (@ContactId_2,
                        ' @AddressId_2) ;".
                        query.Append(String.Format("INSERT OR IGNORE INTO {0} " & _
                                                   "        ({1}" & _
                                                   "    ,  {2}) VALUES " & _
                                                   "(@{1}_{3}" & _
                                                   ", @{2}_{3}) ; ", TableName, EntityBaseOneColumnName, EntityBaseToManyColumnName, paramCount))

                        ' Each statement gets its own copy of the owner id under its own suffix,
                        ' because every parameter name in one command must be distinct.
                        cmd.Parameters.Add(String.Format("@{0}_{1}", EntityBaseOneColumnName, paramCount), DbType.Int32).Value = EntityBase.Id
                        cmd.Parameters.Add(String.Format("@{0}_{1}", EntityBaseToManyColumnName, paramCount), DbType.Int32).Value = dal.Id
                    End If
                    ' The counter also advances for skipped null entries, so suffixes can have
                    ' gaps (0, 2) but never repeat.
                    paramCount += 1
                Next
                cmd.CommandText = query.ToString()
                ' All statements go to the database in one call.
                Me.ExecuteNonQuery(cmd)
            End Using
        End Sub

        ''' <summary>
        ''' Only adds links. Links already in the table but missing from the list are left in place.
        ''' </summary>
        Public Overridable Sub Update(EntityList As IEnumerable(Of EntityBaseToMany), EntityBase As EntityBaseOne)
            'a relation can not be updated, it can only be inserted or deleted
            Insert(EntityList, EntityBase)
        End Sub

        ''' <summary>
        ''' Removes each link matching both the owner id and the entity id. Pairs that don't exist
        ''' simply delete nothing.
        ''' </summary>
        Public Overridable Sub Delete(EntityList As IEnumerable(Of EntityBaseToMany), EntityBase As EntityBaseOne)
            Dim query As New StringBuilder
            Dim paramCount As Integer
            Using cmd As New SQLiteCommand
                For Each dal As EntityBaseToMany In EntityList
                    ' For entity index 0 with ContactTagDAL: "DELETE FROM [ContactTagMap] WHERE
                    ' ContactId = @ContactId_0 AND TagId = @TagId_0 ; ".
                    query.Append(String.Format("DELETE FROM {0} WHERE {1} = @{1}_{3} AND {2} = @{2}_{3} ; ", TableName, EntityBaseOneColumnName, EntityBaseToManyColumnName, paramCount))
                    cmd.Parameters.Add(String.Format("@{0}_{1}", EntityBaseOneColumnName, paramCount), DbType.Int32).Value = EntityBase.Id
                    cmd.Parameters.Add(String.Format("@{0}_{1}", EntityBaseToManyColumnName, paramCount), DbType.Int32).Value = dal.Id
                    paramCount += 1
                Next
                cmd.CommandText = query.ToString()
                Me.ExecuteNonQuery(cmd)
            End Using
        End Sub

        ''' <summary>
        ''' Counts the rows holding this exact id pair and returns True when there is at least one.
        ''' </summary>
        Public Overridable Function Exists(EntityBaseOneId As Integer, EntityBaseToManyId As Integer) As Boolean
            Dim num As Integer
            Using cmd As New SQLiteCommand
                cmd.CommandText = String.Format("SELECT count(*) FROM {0} WHERE {1} = @{1} AND {2} = @{2}", TableName, EntityBaseOneColumnName, EntityBaseToManyColumnName)
                cmd.Parameters.Add(String.Format("@{0}", EntityBaseOneColumnName), DbType.Int32).Value = EntityBaseOneId
                cmd.Parameters.Add(String.Format("@{0}", EntityBaseToManyColumnName), DbType.Int32).Value = EntityBaseToManyId
                num = CInt(Me.ExecuteScalar(cmd))
            End Using
            Return num <> 0
        End Function
#End Region

#Region " Fill "

        Friend Overrides Function Fill(dr As SQLiteDataReader) As IEntityCollection(Of EntityBaseToMany)
            Return Me.BaseDAL.Fill(dr)
        End Function

        ''' <summary>
        ''' The offset is passed on unchanged, so the related DAL's column positions start at
        ''' offset.
        ''' </summary>
        Friend Overrides Function ConvertToEntityBase(dr As SQLiteDataReader, offset As Integer) As EntityBaseToMany
            Return Me.BaseDAL.ConvertToEntityBase(dr, offset)
        End Function

#End Region

    End Class

#Region " ContactAddressDAL "

    ''' <summary>
    ''' Every subclass below only fills in the four base properties. Here Contact is linked to
    ''' Address through the ContactId and AddressId columns.
    ''' </summary>
    Public Class ContactAddressDAL
        Inherits BaseRelationDAL(Of Contact, Address)

        Public Sub New()
            MyBase.TableName = "[ContactAddressMap]"
            MyBase.EntityBaseOneColumnName = "ContactId"
            MyBase.EntityBaseToManyColumnName = "AddressId"
            MyBase.BaseDAL = New AddressDAL
        End Sub
    End Class

#End Region

#Region " ContactEmailDAL "

    Public Class ContactEmailDAL
        Inherits BaseRelationDAL(Of Contact, Email)

        Public Sub New()
            MyBase.TableName = "[ContactEmailMap]"
            MyBase.EntityBaseOneColumnName = "ContactId"
            MyBase.EntityBaseToManyColumnName = "EmailId"
            MyBase.BaseDAL = New EmailDAL
        End Sub
    End Class

#End Region

#Region " ContactCategoryDAL "
    Public Class ContactCategoryDAL
        Inherits BaseRelationDAL(Of Contact, Category)

        Public Sub New()
            MyBase.TableName = "[ContactCategoryMap]"
            MyBase.EntityBaseOneColumnName = "ContactId"
            MyBase.EntityBaseToManyColumnName = "CategoryId"
            MyBase.BaseDAL = New CategoryDAL
        End Sub
    End Class

#End Region

#Region " ContactTagDAL "
    Public Class ContactTagDAL
        Inherits BaseRelationDAL(Of Contact, Tag)

        Public Sub New()
            MyBase.TableName = "[ContactTagMap]"
            MyBase.EntityBaseOneColumnName = "ContactId"
            MyBase.EntityBaseToManyColumnName = "TagId"
            MyBase.BaseDAL = New TagDAL
        End Sub
    End Class
#End Region

#Region "CompanyAddressDAL"
    Public Class CompanyAddressDAL
        Inherits BaseRelationDAL(Of Company, Address)

        Public Sub New()
            MyBase.TableName = "[CompanyAddressMap]"
            MyBase.EntityBaseOneColumnName = "CompanyId"
            MyBase.EntityBaseToManyColumnName = "AddressId"
            ' Each relation DAL builds its own AddressDAL instance. This one is not shared with
            ' ContactAddressDAL.
            MyBase.BaseDAL = New AddressDAL
        End Sub
    End Class
#End Region

#Region "CompanyEmailDAL"
    Public Class CompanyEmailDAL
        Inherits BaseRelationDAL(Of Company, Email)

        Public Sub New()
            MyBase.TableName = "[CompanyEmailMap]"
            MyBase.EntityBaseOneColumnName = "CompanyId"
            MyBase.EntityBaseToManyColumnName = "EmailId"
            MyBase.BaseDAL = New EmailDAL
        End Sub
    End Class
#End Region

#Region "CompanyCategoryDAL"
    Public Class CompanyCategoryDAL
        Inherits BaseRelationDAL(Of Company, Category)

        Public Sub New()
            MyBase.TableName = "[CompanyCategoryMap]"
            MyBase.EntityBaseOneColumnName = "CompanyId"
            MyBase.EntityBaseToManyColumnName = "CategoryId"
            MyBase.BaseDAL = New CategoryDAL
        End Sub
    End Class
#End Region

#Region "CompanyTagDAL"
    Public Class CompanyTagDAL
        Inherits BaseRelationDAL(Of Company, Tag)

        Public Sub New()
            MyBase.TableName = "[CompanyTagMap]"
            MyBase.EntityBaseOneColumnName = "CompanyId"
            MyBase.EntityBaseToManyColumnName = "TagId"
            MyBase.BaseDAL = New TagDAL
        End Sub
    End Class
#End Region

#Region "GroupTagDAL"
    Public Class GroupTagDAL
        Inherits BaseRelationDAL(Of Group, Tag)

        Public Sub New()
            MyBase.TableName = "[GroupTagMap]"
            MyBase.EntityBaseOneColumnName = "GroupId"
            MyBase.EntityBaseToManyColumnName = "TagId"
            MyBase.BaseDAL = New TagDAL
        End Sub
    End Class
#End Region

#Region "GroupCategoryDAL"
    Public Class GroupCategoryDAL
        Inherits BaseRelationDAL(Of Group, Category)

        Public Sub New()
            MyBase.TableName = "[GroupCategoryMap]"
            MyBase.EntityBaseOneColumnName = "GroupId"
            MyBase.EntityBaseToManyColumnName = "CategoryId"
            MyBase.BaseDAL = New CategoryDAL
        End Sub
    End Class
#End Region

End Namespace
