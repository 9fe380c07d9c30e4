Imports System.Text
Imports System.Data.SQLite
Imports MelraLin.Lib.Database

Namespace Groups

    ''' <summary>
    ''' Handles writes and existence checks for groups and their member bindings on the shared
    ''' connection. Each binding row links a member_id to a group_id, with binding_type taken from
    ''' groupTypes.
    ''' </summary>
    Public Class GroupFunctions

        Public Enum saveTypes
            Insert
            Update
        End Enum

        ''' <summary>
        ''' The integer values also serve as binding_type: Contacts is 0 and Companies is 1, which
        ''' is why the contact queries filter on binding_type=0.
        ''' </summary>
        Public Enum groupTypes
            Contacts
            Companies
        End Enum

        ''' <summary>
        ''' Returns the new row id for an insert and the unchanged m_ID for an update.
        ''' </summary>
        Public Shared Function saveGroup(ByVal objGroup As Group, ByVal type As saveTypes) As Int32

            Dim ID As Int32 = objGroup.m_ID
            ' If any statement throws, the transaction is disposed without Commit and its changes
            ' are rolled back. The insert and the id lookup therefore succeed or fail together.
            Using trans As SQLiteTransaction = conn.BeginTransaction
                Dim cmd As New SQLiteCommand(conn)

                If type = saveTypes.Insert Then
                    cmd.CommandText = "INSERT INTO melralin_groups (group_name, group_discription, group_parentid, group_type)" & _
                                      "VALUES(@group_name, @group_discription, @group_parentid, @group_type)"
                Else
                    ' Updating an unsaved group (id 0) is refused before any SQL runs.
                    If objGroup.m_ID = Nothing Then Throw New Exception("Group must be inserted first, does not yet exist in database")
                    cmd.CommandText = "UPDATE melralin_groups SET group_name = @group_name, group_discription = @group_discription, " & _
                                      "group_parentid = @group_parentid WHERE group_id=" & objGroup.m_ID

                End If

                cmd.Parameters.Add("@group_name", Data.DbType.String).Value = objGroup.m_Name
                cmd.Parameters.Add("@group_discription", Data.DbType.String).Value = objGroup.m_Discription
                cmd.Parameters.Add("@group_parentid", Data.DbType.Int32).Value = objGroup.m_Parent_ID
                ' group_type is bound only on insert because the UPDATE statement does not set it,
                ' so a group's type never changes after creation.
                If type = saveTypes.Insert Then cmd.Parameters.Add("@group_type", Data.DbType.Int32).Value = objGroup.m_Type

                cmd.ExecuteNonQuery()

                If type = saveTypes.Insert Then
                    ' LAST_INSERT_ROWID is read on the same connection right after the INSERT, so
                    ' it returns the id of the row just written.
                    cmd.CommandText = "SELECT LAST_INSERT_ROWID()" : ID = CType(cmd.ExecuteScalar, Int32)
                End If

                trans.Commit()
            End Using

            Return ID

        End Function

        Public Shared Sub deleteGroup(ByVal objGroup As Group, ByVal FailIfHasChilderen As Boolean)
            deleteGroup(objGroup.m_ID, FailIfHasChilderen)
        End Sub

        Public Shared Sub deleteGroup(ByVal id As Int32, ByVal FailIfHasChilderen As Boolean)

            ' The child check runs only when requested. With False, child groups keep a
            ' group_parentid that no longer matches any group.
            If FailIfHasChilderen Then
                If hasChilderen(id) = True Then
                    Throw New Exception("Group has childeren")
                End If
            End If

            ' Delete all the assigniments
            Dim cmd As New SQLiteCommand("DELETE FROM melralin_groups WHERE group_id=@ID; DELETE FROM melralin_group_bindings WHERE group_id=@ID;", conn)
            ' One @ID parameter serves both statements of the batch, removing the group row and
            ' all of its bindings of every member type.
            cmd.Parameters.Add("@ID", Data.DbType.Int32).Value = id
            cmd.ExecuteNonQuery()

        End Sub

        Public Shared Sub deleteGroup(ByVal objGroups As GroupCollection)
            Dim ids As List(Of Integer) = objGroups.GetIdList()
            deleteGroup(ids)
        End Sub

        ''' <summary>
        ''' Deletes in bulk without any child check; both statements use the same IN condition built
        ''' from ids.
        ''' </summary>
        Public Shared Sub deleteGroup(ByVal ids As List(Of Int32))

            ' Delete all the assigniments
            Dim cmd As New SQLiteCommand("DELETE FROM melralin_groups WHERE " + QueryFunctions.makeInClause("group_id", ids) + ";" _
                                       + "DELETE FROM melralin_group_bindings WHERE " + QueryFunctions.makeInClause("group_id", ids) + ";", conn)
            cmd.ExecuteNonQuery()

        End Sub

        Public Shared Function existsGroup(ByVal objGroup As Group) As Boolean
            Return existsGroup(objGroup.getId)
        End Function

        Public Shared Function existsGroup(ByVal id As Int32) As Boolean
            Dim cmd As New SQLiteCommand("SELECT count(group_id) FROM melralin_groups WHERE group_id=@ID ", conn)
            cmd.Parameters.Add("@ID", Data.DbType.Int32).Value = id
            ' Any non-zero count means the group exists.
            Return Not CType(cmd.ExecuteScalar, Integer) = 0
        End Function

        Public Shared Function hasChilderen(ByVal objGroup As Group) As Boolean
            Return hasChilderen(objGroup.m_ID)
        End Function

        Public Shared Function hasChilderen(ByVal id As Int32) As Boolean
            ' A group has children when any group names it as its group_parentid.
            Dim cmd As New SQLiteCommand("SELECT count(group_id) FROM melralin_groups WHERE group_parentid=@ID ", conn)
            cmd.Parameters.Add("@ID", Data.DbType.Int32).Value = id
            Return Not CType(cmd.ExecuteScalar, Integer) = 0
        End Function

        Public Shared Sub addMember(ByVal groupId As Int32, ByVal memberId As Int32, ByVal memberType As groupTypes)

            Using trans As SQLiteTransaction = conn.BeginTransaction()
                ' OR IGNORE makes SQLite skip the row instead of raising an error when the row
                ' breaks a constraint of the table.
                Dim cmd As New SQLiteCommand("INSERT OR IGNORE INTO melralin_group_bindings (member_id,group_id,binding_type) VALUES (@member_id,@group_id,@binding_type);", conn)

                cmd.Parameters.Add("@member_id", Data.DbType.Int32).Value = memberId
                cmd.Parameters.Add("@group_id", Data.DbType.Int32).Value = groupId
                cmd.Parameters.Add("@binding_type", Data.DbType.Int32).Value = CInt(memberType)

                cmd.ExecuteNonQuery()
                trans.Commit()
            End Using

        End Sub

        Public Shared Sub addMember(ByVal groupId As Int32, ByVal memberIds As List(Of Int32), ByVal memberType As groupTypes)

            ' A group id of 0 means the group was never saved, so the call is refused before a
            ' transaction opens.
            If groupId = Nothing Then Throw New Exception("Group has not bin saved yet")

            Using trans As SQLiteTransaction = conn.BeginTransaction()

                Dim cmd As New SQLiteCommand()
                Dim sql As New StringBuilder

                ' One INSERT is appended per member, and the whole batch runs in a single
                ' ExecuteNonQuery inside the transaction. For example, ids 4 and 9 added to group
                ' 2 as contacts give two statements with the values (4,2,0) and (9,2,0).
                For Each memberId As Int32 In memberIds
                    sql.Append( _
                                String.Format("INSERT OR IGNORE INTO melralin_group_bindings (member_id,group_id,binding_type) VALUES ({0},{1},{2});", _
                                              memberId, groupId, CInt(memberType)) _
                              )
                Next

                cmd.CommandText = sql.ToString
                cmd.Connection = conn
                cmd.ExecuteNonQuery()

                trans.Commit()
            End Using

        End Sub

        Public Shared Sub addMember(ByVal objGroups As GroupCollection, ByVal memberId As Int32, ByVal memberType As groupTypes)
            ' A Nothing or empty collection returns without touching the database.
            If objGroups Is Nothing Then
                Return
            ElseIf objGroups.Count = 0 Then
                Return
            Else
                addMember(objGroups.GetIdList, memberId, memberType)
            End If
        End Sub

        Public Shared Sub addMember(ByVal groupIds As List(Of Int32), ByVal memberId As Int32, ByVal memberType As groupTypes)

            ' The member id must be non-zero, that is, the contact or company must already be
            ' saved.
            If memberId = Nothing Then Throw New Exception("Object has not bin saved yet")

            Using trans As SQLiteTransaction = conn.BeginTransaction()
                Dim cmd As New SQLiteCommand()
                Dim sql As New StringBuilder

                ' Mirrors the member-list overload: one statement per group, all for the same
                ' member.
                For Each groupid As Int32 In groupIds
                    sql.Append( _
                                String.Format("INSERT OR IGNORE INTO melralin_group_bindings (member_id,group_id,binding_type) VALUES ({0},{1},{2});", _
                                              memberId, groupid, CInt(memberType)) _
                              )
                Next

                cmd.CommandText = sql.ToString
                cmd.Connection = conn
                cmd.ExecuteNonQuery()

                trans.Commit()
            End Using

        End Sub

        Public Shared Sub removeMember(ByVal groupId As Int32, ByVal memberId As Int32, ByVal memberType As groupTypes)

            ' binding_type is part of the match, so a contact and a company with the same id in
            ' one group are removed independently.
            Dim cmd As New SQLiteCommand("DELETE FROM melralin_group_bindings WHERE member_id=@member_id AND group_id=@group_id AND binding_type=@binding_type", conn)

            cmd.Parameters.Add("@member_id", Data.DbType.Int32).Value = memberId
            cmd.Parameters.Add("@group_id", Data.DbType.Int32).Value = groupId
            cmd.Parameters.Add("@binding_type", Data.DbType.Int32).Value = CInt(memberType)

            cmd.ExecuteNonQuery()

        End Sub

        Public Shared Sub removeMember(ByVal groupId As Int32, ByVal memberIds As List(Of Int32), ByVal memberType As groupTypes)

            Dim cmd As New SQLiteCommand("DELETE FROM melralin_group_bindings WHERE group_id=@group_id AND binding_type=@binding_type AND " + QueryFunctions.makeInClause("member_id", memberIds), conn)
            cmd.Parameters.Add("@group_id", Data.DbType.Int32).Value = groupId
            cmd.Parameters.Add("@binding_type", Data.DbType.Int32).Value = CInt(memberType)

            cmd.ExecuteNonQuery()

        End Sub

        Public Shared Sub removeMemberAll(ByVal memberId As Int32, ByVal memberType As groupTypes)

            ' Removes the member from every group it belongs to, but only for the given member
            ' type.
            Dim cmd As New SQLiteCommand("DELETE FROM melralin_group_bindings WHERE binding_type=@binding_type AND member_id=@member_id; ", conn)

            cmd.Parameters.Add("@member_id", Data.DbType.Int32).Value = memberId
            cmd.Parameters.Add("@binding_type", Data.DbType.Int32).Value = CInt(memberType)

            cmd.ExecuteNonQuery()

        End Sub

        Public Shared Sub removeMemberAll(ByVal ObjGroup As Group)

            ' Removes every binding of the group regardless of member type, while the group row
            ' itself stays.
            Dim cmd As New SQLiteCommand("DELETE FROM melralin_group_bindings WHERE group_id=@group_id; ", conn)

            cmd.Parameters.Add("@group_id", Data.DbType.Int32).Value = ObjGroup.getId

            cmd.ExecuteNonQuery()

        End Sub

        Public Shared Function getGroupNameById(ByVal groupId As Int32) As String

            Using Cmd As New SQLiteCommand( _
                            "SELECT group_name FROM melralin_groups WHERE group_id=@group_id", conn)
            Cmd.Parameters.Add("@group_id", Data.DbType.Int32).Value = groupId
            Using reader As SQLiteDataReader = Cmd.ExecuteReader
                ' Returns Nothing both for an unknown id and for a NULL name.
                If Not reader.Read() OrElse reader.IsDBNull(0) Then Return Nothing
                Return reader.GetString(0)
            End Using
            End Using

        End Function

    End Class

End Namespace
