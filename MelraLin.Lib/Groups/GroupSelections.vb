' Reads groups from the melralin_groups table over the shared conn connection imported from
' Database.Connection, returning counts, open SQLiteDataReaders (the Raw functions) or
' GroupCollections. Every non-count query selects the same six columns in the same order, and
' convertToGroupCollection reads them by position, so any Raw reader can be passed straight to it.
' A Raw function hands its reader to the caller still open. The matching non-Raw function passes
' that reader to convertToGroupCollection, whose Using block disposes it after the last row.
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.SQLite
Imports MelraLin.Lib.Database.Connection
Namespace Groups
Public Class GroupSelections

    ''' <summary>
    ''' Column order here is the contract with convertToGroupCollection: id, name, child count,
    ''' parent id, description, type. The correlated subquery counts direct children only, so if
    ''' groups 5 and 6 both have group_parentid 2, group 2 gets a child count of 2. With no WHERE or
    ''' ORDER BY, rows come back in whatever order SQLite returns them.
    ''' </summary>
    Public Const _SelectQuery As String = "SELECT g.group_id,group_name,(SELECT count(group_id) FROM melralin_groups WHERE group_parentid=g.group_id) as group_child_count, group_parentid, group_discription, group_type FROM melralin_groups g"

#Region "Convert"
    ''' <summary>
    ''' Maps each row to a Group by column index and copies a nullable column only when it is not
    ''' NULL, so the Group keeps its own default otherwise. The reader is disposed when the loop
    ''' ends, so callers must not read from it again.
    ''' </summary>
    Private Shared Function convertToGroupCollection(ByVal reader As SQLiteDataReader) As GroupCollection
        Dim results As New GroupCollection
        Using reader
            While reader.Read
                ' The Contacts type given here is only a starting value; the group_type column
                ' replaces it whenever that column is not NULL.
                Dim group_new As New [Group](GroupFunctions.groupTypes.Contacts)
                With group_new
                    .m_ID = reader.GetInt32(0)
                    If Not reader.IsDBNull(1) Then .m_Name = reader.GetString(1)
                    If Not reader.IsDBNull(4) Then .m_Discription = reader.GetString(4)
                    If Not reader.IsDBNull(3) Then .m_Parent_ID = reader.GetInt32(3)
                    If Not reader.IsDBNull(2) Then .m_Child_count = reader.GetInt32(2)
                    If Not reader.IsDBNull(5) Then .m_Type = reader.GetInt32(5)
                End With
                results.Add(group_new)
            End While
        End Using
        Return results
    End Function
#End Region

#Region "Selection Functions"
    '=====================================
    'SELECTION COUNTS
    '=====================================
    Public Shared Function selectGroupCount() As Integer
        Dim cmd As New SQLiteCommand("SELECT count(group_id) FROM melralin_groups", conn)
        Return CInt(cmd.ExecuteScalar())
    End Function
    Public Shared Function selectGroupCount(ByVal groupType As GroupFunctions.groupTypes) As Integer
        ' Counts only groups of one type; the enum is sent as its integer value.
        Dim cmd As New SQLiteCommand("SELECT count(group_id) FROM melralin_groups WHERE group_type = @group_type", conn)
        cmd.Parameters.Add("@group_type", DbType.Int32).Value = CInt(groupType)
        Return CInt(cmd.ExecuteScalar())
    End Function
    Public Shared Function selectGroupChildCount(ByVal groupId As Integer) As Integer
        Dim cmd As New SQLiteCommand("SELECT count(group_id) FROM melralin_groups WHERE group_parentid=@group_parentid", conn)
        cmd.Parameters.Add("@group_parentid", DbType.Int32).Value = groupId
        Return CInt(cmd.ExecuteScalar())
    End Function
    Public Shared Function selectGroupMembersCount(ByVal groupId As Integer) As Integer
        ' Counts binding rows for the group across every binding_type, one per row in
        ' melralin_group_bindings.
        Dim cmd As New SQLiteCommand("SELECT count(group_id) FROM melralin_group_bindings WHERE group_id=@group_id", conn)
        cmd.Parameters.Add("@group_id", DbType.Int32).Value = groupId
        Return CInt(cmd.ExecuteScalar())
    End Function

    '=====================================
    'Gooi ALLE groepen terug
    '=====================================
    Public Shared Function selectAll() As GroupCollection
        Return convertToGroupCollection(selectAllRaw)
    End Function
    Public Shared Function selectAll(ByVal groupType As GroupFunctions.groupTypes, ByVal parentId As Integer) As GroupCollection
        ' Returns the direct children of parentId that have the given type, sorted by name without
        ' regard to case through LOWER.
        Return convertToGroupCollection(selectAllRaw(groupType, parentId))
    End Function
    Public Shared Function selectAllRaw() As SQLiteDataReader
        Dim cmd As New SQLiteCommand(_SelectQuery, conn)
        Return cmd.ExecuteReader
    End Function
    Public Shared Function selectAllRaw(ByVal groupType As GroupFunctions.groupTypes, ByVal parentId As Integer) As SQLiteDataReader
        Dim cmd As New SQLiteCommand("SELECT g.group_id,group_name,(SELECT count(group_id) FROM melralin_groups WHERE group_parentid=g.group_id) as group_child_count, group_parentid, group_discription, group_type FROM melralin_groups g WHERE group_parentid=@parentId AND group_type=@group_type ORDER BY LOWER(group_name)", conn)
        cmd.Parameters.Add("@parentId", DbType.Int32).Value = parentId
        cmd.Parameters.Add("@group_type", DbType.Int32).Value = CInt(groupType)
        Return cmd.ExecuteReader
    End Function

    '=====================================
    'Selecteerd One
    '=====================================
    Public Shared Function selectGroup(ByVal id As Integer) As [Group]
        Dim returnList As GroupCollection
        returnList = convertToGroupCollection(selectGroupRaw(id))
        ' An unknown id yields Nothing rather than an empty Group, so callers must check for
        ' Nothing.
        If returnList.Count = 0 Then Return Nothing
        Return returnList(0)
    End Function
    Public Shared Function selectGroup(ByVal ids As List(Of Integer)) As GroupCollection
        ' An empty id list returns Nothing, not an empty collection; selectGroupRaw makes the same
        ' check for callers that use it directly.
        If ids.Count = 0 Then Return Nothing
        Return convertToGroupCollection(selectGroupRaw(ids))
    End Function
    Public Shared Function selectGroupRaw(ByVal id As Integer) As SQLiteDataReader
        Dim cmd As New SQLiteCommand("SELECT g.group_id,group_name,(SELECT count(group_id) FROM melralin_groups WHERE group_parentid=g.group_id) as group_child_count, group_parentid, group_discription, group_type FROM melralin_groups g WHERE group_id = @groupId ORDER BY LOWER(group_name)", conn)
        cmd.Parameters.Add("@groupId", DbType.Int32).Value = id
        Return cmd.ExecuteReader
    End Function
    Public Shared Function selectGroupRaw(ByVal ids As List(Of Integer)) As SQLiteDataReader
        If ids.Count = 0 Then Return Nothing
        ' The filter is the text returned by QueryFunctions.makeInClause for group_id and the ids,
        ' placed into the SQL with String.Format rather than bound as parameters.
        Dim cmd As New SQLiteCommand(String.Format("SELECT g.group_id,group_name,(SELECT count(group_id) FROM melralin_groups WHERE group_parentid=g.group_id) as group_child_count, group_parentid, group_discription, group_type FROM melralin_groups g WHERE {0} ORDER BY LOWER(group_name)", QueryFunctions.makeInClause("group_id", ids)), conn)
        Return cmd.ExecuteReader
    End Function

    '=====================================
    'Selecteerd groups op basis van member
    '=====================================
    Public Shared Function selectGroupByMember(ByVal memberId As Integer, ByVal memberType As GroupFunctions.groupTypes) As GroupCollection
        ' Returns the groups the member is bound to through melralin_group_bindings, keeping only
        ' bindings whose binding_type equals the given type.
        Return convertToGroupCollection(selectGroupByMemberRaw(memberId, memberType))
    End Function
    Public Shared Function selectGroupByMemberRaw(ByVal memberId As Integer, ByVal memberType As GroupFunctions.groupTypes) As SQLiteDataReader
        ' memberId and the enum's integer value are written into the SQL text by String.Format
        ' instead of being bound as parameters.
        Dim cmd As New SQLiteCommand(String.Format("SELECT g.group_id,group_name,(SELECT count(group_id) FROM melralin_groups WHERE group_parentid=g.group_id) as group_child_count, group_parentid, group_discription, group_type FROM melralin_groups g INNER JOIN melralin_group_bindings ON g.group_id = melralin_group_bindings.group_id WHERE melralin_group_bindings.member_id = {0} AND melralin_group_bindings.binding_type={1}  ORDER BY LOWER(group_name)", memberId, CInt(memberType)), conn)
        Return cmd.ExecuteReader
    End Function

    ''' <summary>
    ''' This overload is chosen when the second argument is an Integer; passing a groupTypes value
    ''' selects the membership-list overload above instead. It takes the first row of the result, so
    ''' the member must be bound to the group for there to be a row to return.
    ''' </summary>
    Public Shared Function selectGroupByMember(ByVal memberId As Integer, ByVal groupId As Integer) As [Group]
        Return convertToGroupCollection(selectGroupByMemberRaw(memberId, groupId))(0)
    End Function
    Public Shared Function selectGroupByMemberRaw(ByVal memberId As Integer, ByVal groupId As Integer) As SQLiteDataReader
        ' Both ids are joined in as literal numbers. The result holds only the group whose id
        ' equals groupId, once for each binding row that links it to the member.
        Dim cmd As New SQLiteCommand(String.Format("SELECT g.group_id,group_name,(SELECT count(group_id) FROM melralin_groups WHERE group_parentid=g.group_id) as group_child_count, group_parentid, group_discription, group_type FROM melralin_groups g INNER JOIN melralin_group_bindings ON g.group_id = melralin_group_bindings.group_id WHERE melralin_group_bindings.member_id = {0} AND melralin_group_bindings.group_id = {1}  ORDER BY LOWER(group_name)", memberId, groupId), conn)
        Return cmd.ExecuteReader
    End Function
#End Region

End Class
End Namespace
