' Stores groups in the SQLite groups table and rebuilds them from query rows, choosing Directory,
' ContactGroup or CompanyGroup from the numeric type column. Insert and Update bind the shared
' columns through AddParamaters. For an EntityGroup they then save its criteria through
' CriteriaDAL and, when the column collection is dirty, its columns through ColumnDAL, both keyed
' by the group id. Reading goes through Fill, which calls ConvertToEntityBase once per group. For
' an EntityGroup that call consumes one joined row per column and leaves the reader on the last of
' those rows. Tags, criteria and categories are loaded lazily through query objects on first
' access.
Imports System.ComponentModel
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Interfaces
Imports MelraLin.DAL.QueryObjects

Namespace EntityDALs
    Public Class GroupDAL
        Inherits MelraLin.DAL.BaseDAL(Of Group)

        ''' <summary>
        ''' These values are written to the type column and read back from it. Insert derives them
        ''' from the entity's runtime class, and ConvertToEntityBase maps them back to a class.
        ''' </summary>
        Public Const DIRECTORY_TYPE As Integer = 1
        Public Const CONTACTGROUP_TYPE As Integer = 2
        Public Const COMPANYGROUP_TYPE As Integer = 3

#Region "Constructor"
        Public Sub New()
            ' The 14 group columns and the child count; a row adds one column's 4 fields and the
            ' column count.
            _fieldCount = 15
            ' With these numbers, ConvertToEntityBase reads a joined column's fields from index 15
            ' and the column count from index 19, relative to its offset.
            _fieldCountWithJoins = _fieldCount + 5
        End Sub
#End Region


#Region "Functions"


#Region "Insert"

        ''' <summary>
        ''' Returns the new row id from ExecuteNonQueryReturnId. Criteria and columns are written
        ''' only after the groups row exists, because both are keyed by the group's id.
        ''' </summary>
        Public Function Insert(ByVal ent As Group) As Integer

            BeforeInsert(ent)
            Dim result As Integer

            Using cmd As SQLite.SQLiteCommand = New SQLite.SQLiteCommand()

                cmd.CommandText =
                                "INSERT INTO groups " &
                                "        (name, " &
                                " description, " &
                                " type, " &
                                " iconId, " &
                                " parentId, " &
                                " modified, " &
                                " created, " &
                                " usetagfilter, " &
                                " userulefilter, " &
                                " usecustomview, " &
                                " usecategoryfilter, " &
                                " sortorder, " &
                                " sortcolumn) " &
                                "VALUES (@name, " &
                                " @description, " &
                                " @type, " &
                                " @iconId, " &
                                " @parentId, " &
                                " @modified, " &
                                " @created, " &
                                " @usetagfilter, " &
                                " @userulefilter, " &
                                " @usecustomview, " &
                                " @usecategoryfilter, " &
                                " @sortorder, " &
                                " @sortcolumn); "

                ' The type is resolved before anything executes, so an unsupported subclass throws
                ' NotSupportedException and no row is written. Directory is tested first, so a
                ' class that passes more than one check is stored as the first match.
                Dim iType As Integer = 0

                If TypeOf ent Is Directory Then
                    iType = DIRECTORY_TYPE
                ElseIf TypeOf ent Is ContactGroup Then
                    iType = CONTACTGROUP_TYPE
                ElseIf TypeOf ent Is CompanyGroup Then
                    iType = COMPANYGROUP_TYPE
                Else
                    Throw New NotSupportedException()
                End If

                AddParamaters(ent, cmd)
                cmd.Parameters.Add("@created", DbType.DateTime).Value = Date.Now
                ' @type is bound only on insert, and Update's SET list leaves type and created
                ' untouched, so a stored group never changes kind.
                cmd.Parameters.Add("@type", DbType.Int32).Value = iType
                result = ExecuteNonQueryReturnId(cmd)
                ' AfterInsert is given the new id before the child saves below read ent.Id.
                AfterInsert(ent, result)



            End Using

            ' Criteria are saved on every insert of an EntityGroup, while columns (next block) are
            ' saved only when their collection reports changes.
            If TypeOf ent Is EntityGroup Then
                Dim dalCriteria As CriteriaDAL = New CriteriaDAL
                dalCriteria.Save(CType(ent, EntityGroup).Critiria, ent.Id)
            End If

            If TypeOf ent Is EntityGroup AndAlso CType(ent, EntityGroup).Columns.IsDirty Then
                Dim dalColumn As ColumnDAL = New ColumnDAL
                dalColumn.Save(CType(ent, IColumnable).Columns, ent.Id)
            End If


            Return result

        End Function

#End Region

#Region "Update"

        ''' <summary>
        ''' The affected-row count from ExecuteNonQuery is the return value, assigned through the
        ''' function name. Criteria and columns are then saved under the same rules as Insert.
        ''' </summary>
        Public Function Update(ByVal ent As Group) As Integer
            BeforeUpdate(ent)

            Using cmd As SQLite.SQLiteCommand = New SQLite.SQLiteCommand

                cmd.CommandText =
                    "UPDATE groups SET " &
                    "name              = @name, " &
                    "description       = @description, " &
                    "iconId            = @iconId, " &
                    "parentId          = @parentId, " &
                    "modified          = @modified, " &
                    "usetagfilter      = @usetagfilter," &
                    "userulefilter     = @userulefilter, " &
                    "usecustomview     = @usecustomview, " &
                    "usecategoryfilter = @usecategoryfilter, " &
                    "sortorder         = @sortorder, " &
                    "sortcolumn        = @sortcolumn " &
                    "WHERE groupId     = @groupId;"

                AddParamaters(ent, cmd)
                cmd.Parameters.Add("@groupId", DbType.Int32).Value = ent.Id
                Update = ExecuteNonQuery(cmd)

                AfterUpdate(ent)

            End Using

            If TypeOf ent Is EntityGroup Then
                Dim dalCriteria As CriteriaDAL = New CriteriaDAL
                dalCriteria.Save(CType(ent, EntityGroup).Critiria, ent.Id)
            End If


            If TypeOf ent Is EntityGroup AndAlso CType(ent, EntityGroup).Columns.IsDirty Then
                Dim dalColumn As ColumnDAL = New ColumnDAL
                dalColumn.Save(CType(ent, IColumnable).Columns, ent.Id)
            End If


        End Function
#End Region

#Region "Add Paramaters"

        ''' <summary>
        ''' Binds the parameters shared by Insert and Update; each statement uses only the names it
        ''' mentions.
        ''' </summary>
        Private Sub AddParamaters(ByVal ent As Group, ByVal cmd As SQLite.SQLiteCommand)
            cmd.Parameters.Add("@name", DbType.String).Value = ent.Name
            cmd.Parameters.Add("@description", DbType.String).Value = ent.Description
            cmd.Parameters.Add("@iconId", DbType.Int32).Value = ent.IconId

            ' For an Integer, Nothing compares equal to 0, so a ParentId of 0 counts as no parent
            ' and is bound as Nothing rather than 0.
            If ent.ParentId = Nothing Or ent.ParentId = 0 Then
                cmd.Parameters.Add("@parentId", DbType.Int32).Value = Nothing
            Else
                cmd.Parameters.Add("@parentId", DbType.Int32).Value = ent.ParentId
            End If

            ' Every save stamps modified with the current local time, whatever value the entity
            ' holds.
            cmd.Parameters.Add("@modified", DbType.DateTime).Value = Date.Now
            cmd.Parameters.Add("@created", DbType.DateTime).Value = Date.Now

            ' Only an EntityGroup carries filter flags and sort settings. Any other group gets 0
            ' for each flag, ListSortDirection.Ascending (0) as its sort order and DBNull as its
            ' sort column.
            If TypeOf ent Is EntityGroup Then
                Dim entCast As EntityGroup = ent

                cmd.Parameters.Add("@usetagfilter", DbType.Int32).Value = entCast.EnableTagFilter
                cmd.Parameters.Add("@userulefilter", DbType.Int32).Value = entCast.EnableRulesFilter
                cmd.Parameters.Add("@usecustomview", DbType.Int32).Value = entCast.EnableCustomView
                cmd.Parameters.Add("@usecategoryfilter", DbType.Int32).Value = entCast.EnableCategoryFilter

                cmd.Parameters.Add("@sortorder", DbType.Int32).Value = entCast.SortOrder
                cmd.Parameters.Add("@sortcolumn", DbType.Int32).Value = entCast.SortColumn
            Else

                cmd.Parameters.Add("@usetagfilter", DbType.Int32).Value = 0
                cmd.Parameters.Add("@userulefilter", DbType.Int32).Value = 0
                cmd.Parameters.Add("@usecustomview", DbType.Int32).Value = 0
                cmd.Parameters.Add("@usecategoryfilter", DbType.Int32).Value = 0

                cmd.Parameters.Add("@sortorder", DbType.Int32).Value = ListSortDirection.Ascending
                cmd.Parameters.Add("@sortcolumn", DbType.String).Value = DBNull.Value

            End If

        End Sub

#End Region
#Region "Update Column"

        ''' <summary>
        ''' Persists only the width of one column row, found by columnId; the column's other fields
        ''' are not changed.
        ''' </summary>
        Public Sub UpdateColumn(ByVal ent As Domain.Query.EntityColumn)

            Using cmd As System.Data.SQLite.SQLiteCommand = New SQLite.SQLiteCommand

                cmd.CommandText = _
                "UPDATE columns SET " &
                "width             = @width " &
                "WHERE columnId    = @columnId;"

                cmd.Parameters.Add("@columnId", DbType.Int32).Value = ent.Id()
                cmd.Parameters.Add("@width", DbType.Int32).Value = ent.Width
                ExecuteNonQuery(cmd)

            End Using

        End Sub

#End Region


#Region "Delete"

        ''' <summary>
        ''' Returns True whatever number of rows the DELETE removed, so only a thrown exception
        ''' signals failure.
        ''' </summary>
        Public Function Delete(ByVal id As Integer) As Boolean

            Using cmd As System.Data.SQLite.SQLiteCommand = New SQLite.SQLiteCommand()

                cmd.CommandText = "DELETE FROM groups WHERE groupId = @groupId"
                cmd.Parameters.Add("@groupId", DbType.Int32).Value = id
                ExecuteNonQuery(cmd)

            End Using
            Return True
        End Function

#End Region


#Region "Exists"
        ''' <summary>
        ''' Counts matching rows; any non-zero count means the group exists.
        ''' </summary>
        Public Function Exists(ByVal id As Integer) As Boolean

            Dim result As Integer

            Using cmd As System.Data.SQLite.SQLiteCommand = New SQLite.SQLiteCommand()

                cmd.CommandText = "SELECT count(*) FROM groups WHERE groupId = @groupId"
                cmd.Parameters.Add("@groupId", DbType.Int32).Value = id
                result = CInt(ExecuteScalar(cmd))

            End Using

            Return result <> 0

        End Function
#End Region

        ''' <summary>
        ''' Each pass starts a new group at offset 0. ConvertToEntityBase may advance the reader
        ''' across an EntityGroup's column rows, and the While condition's Read then moves past them
        ''' to the next group's first row.
        ''' </summary>
        Friend Overrides Function Fill(ByVal dr As SQLite.SQLiteDataReader) As IEntityCollection(Of Group)

            Dim ec As IEntityCollection(Of Group) = New EntityCollection(Of Group)

            While (dr.Read())
                ec.Add(ConvertToEntityBase(dr, 0))
            End While

            Return ec

        End Function


#Region "Convert To Entity"

        ''' <summary>
        ''' Field layout relative to offset: 0 id, 1 name, 2 description, 3 iconId, 4 parentId, 5
        ''' type, 6 modified, 7 created, 8 to 13 filter and sort fields, 14 child count, 15 to 18
        ''' one joined column, 19 column count.
        ''' </summary>
        Friend Overrides Function ConvertToEntityBase(ByVal dr As SQLite.SQLiteDataReader, ByVal offset As Integer) As Group

            Dim result As Group = Nothing
            Dim ent As Group

            ' A type value other than the three constants matches no Case and leaves result
            ' Nothing, so the field assignments below raise a NullReferenceException.
            Select Case dr.GetInt32(5 + offset)
                Case DIRECTORY_TYPE
                    result = New Directory

                Case CONTACTGROUP_TYPE
                    ' The lambdas capture the variable result rather than its value at this point.
                    ' They run only when a Lazy is first read, by which time result holds this
                    ' group, so each query receives the group itself.
                    Dim dalTags As TagQueryObject = New TagQueryObject()
                    Dim dalCriteria As CriteriaDAL = New CriteriaDAL
                    Dim dalCategory As CategoryQueryObject = New CategoryQueryObject()
                    result = New ContactGroup(New Lazy(Of IEntityCollection(Of Tag))(Function() dalTags.GetEntitiesByGroup(result)), _
                                         New Lazy(Of IList(Of Domain.Query.Critirea))(Function() dalCriteria.GetColumnsByKey(result)), New Lazy(Of IEntityCollection(Of Category))(Function() dalCategory.GetEntitiesByGroup(result)))

                Case COMPANYGROUP_TYPE
                    Dim dalTags As TagQueryObject = New TagQueryObject()
                    Dim dalCriteria As CriteriaDAL = New CriteriaDAL
                    Dim dalCategory As CategoryQueryObject = New CategoryQueryObject()
                    result = New CompanyGroup(New Lazy(Of IEntityCollection(Of Tag))(Function() dalTags.GetEntitiesByGroup(result)), _
                                         New Lazy(Of IList(Of Domain.Query.Critirea))(Function() dalCriteria.GetColumnsByKey(result)), New Lazy(Of IEntityCollection(Of Category))(Function() dalCategory.GetEntitiesByGroup(result)))
            End Select

            ent = result

            ent._id = dr.GetInt32(0 + offset)
            If Not dr.IsDBNull(1 + offset) Then
                ent._name = dr.GetString(1 + offset)
            End If

            If Not dr.IsDBNull(2 + offset) Then
                ent._Description = dr.GetString(2 + offset)
            End If

            If Not dr.IsDBNull(3 + offset) Then
                ent._iconId = dr.GetInt32(3 + offset)
            End If

            If Not dr.IsDBNull(4 + offset) Then
                ent._parentId = dr.GetInt32(4 + offset)
            End If

            If Not dr.IsDBNull(6 + offset) Then
                ent._modified = dr.GetDateTime(6 + offset)
            End If

            If Not dr.IsDBNull(7 + offset) Then
                ent._created = dr.GetDateTime(7 + offset)
            End If

            If Not dr.IsDBNull(14 + offset) Then
                ent._hasChilds = dr.GetInt32(14 + offset) <> 0
            End If

            ' Only EntityGroup rows supply filter and sort settings and joined columns. Other
            ' groups read none of these fields and consume exactly one row.
            If TypeOf ent Is EntityGroup Then
                Dim temp As EntityGroup = ent
                Dim dal As ColumnDAL = New ColumnDAL

                If Not dr.IsDBNull(8 + offset) Then
                    temp._enableTagFilter = dr.GetBoolean(8 + offset)
                End If

                If Not dr.IsDBNull(9 + offset) Then
                    temp._enableCategoryFilter = dr.GetBoolean(9 + offset)
                End If

                If Not dr.IsDBNull(10 + offset) Then
                    temp._enableRulesFilter = dr.GetBoolean(10 + offset)
                End If

                If Not dr.IsDBNull(11 + offset) Then
                    temp._enableCustomView = dr.GetBoolean(11 + offset)
                End If

                If Not dr.IsDBNull(12 + offset) Then
                    temp._sortColumn = dr.GetInt32(12 + offset)
                End If

                If Not dr.IsDBNull(13 + offset) Then
                    temp._sortOrder = dr.GetInt32(13 + offset)
                End If

                ' The count and all group fields come from the group's first row; later rows are
                ' used only for their column fields 15 to 18.
                Dim i As Integer = dr.GetInt32(19 + offset) ' number of columns

                ' Example: a count of 3 adds a column from the current row, Reads, adds, Reads,
                ' adds, then stops without a third Read, leaving the reader on the group's last
                ' row for Fill. A count of 0 adds nothing and does not move the reader.
                While i <> 0
                    i -= 1
                    temp._columns.Add(dal.ConvertToEntityBase(dr, 15 + offset))
                    If i <> 0 Then
                        dr.Read()
                    End If
                End While
                ' Loaded columns are no change: the collection, then the group, start clean.
                temp._columns.MarkClean()
                temp.MarkClean()

            End If

            Return ent

        End Function

#End Region


#End Region

    End Class

End Namespace
