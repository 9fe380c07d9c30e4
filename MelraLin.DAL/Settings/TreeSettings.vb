' Stores which groups are expanded: SaveSettings replaces the whole SettingsTree table with the
' given group ids in one batch, and GetSettings reads the stored ids back.
Imports System.Text
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports System.Data.Common
Imports System.Data.SQLite

Namespace Settings
    Public Class TreeSettings

        Public Shared Sub SaveSettings(ByVal expandedGroups As IEnumerable(Of Group))
            ' One command text is built: a DELETE, then one INSERT per group, each bound to its
            ' own numbered parameter. For groups with Ids 7 and 12, the parameters are @GroupId_0
            ' = 7 and @GroupId_1 = 12.
            Dim _sSQL As New StringBuilder
            Dim _cmd As New SQLiteCommand

            'delete all current nodes
            _sSQL.AppendLine("DELETE FROM SettingsTree; ")

            'add all expanded nodes
            Dim I As Integer
            ' An empty sequence adds no INSERT, so saving it clears every stored row.
            For Each Entity In expandedGroups
                _sSQL.AppendLine(String.Format("INSERT INTO SettingsTree (GroupId) VALUES (@GroupId_{0});", I))
                _cmd.Parameters.Add(String.Format("@GroupId_{0}", I), System.Data.DbType.Int32).Value = Entity.Id
                I += 1
            Next

            'create the command
            Using cnn As DbConnection = SQLiteFactory.Instance.CreateConnection
                cnn.ConnectionString = Connection.ConnectionString
                cnn.Open()

                'get this into a connectioncommand
                Using _cmd
                    With _cmd
                        .CommandText = _sSQL.ToString
                        .Connection = cnn

                        ' All the statements in the text run in this single call.
                        .ExecuteNonQuery()
                    End With
                End Using

            End Using
        End Sub

        Public Shared Function GetSettings() As IEnumerable(Of Integer)
            ' The query has no ORDER BY, so the ids come back in no guaranteed order.
            Dim _cmd As New SQLiteCommand("SELECT GroupId FROM SettingsTree")
            Dim _list As New List(Of Integer)
            Using cnn As DbConnection = SQLiteFactory.Instance.CreateConnection
                cnn.ConnectionString = Connection.ConnectionString
                cnn.Open()
                'get this into a connectioncommand
                Using _cmd
                    With _cmd
                        .Connection = cnn
                        Using _rdr = .ExecuteReader
                            While _rdr.Read
                                _list.Add(_rdr.GetInt32(0))
                            End While
                        End Using

                    End With
                End Using

            End Using
            Return _list
        End Function

    End Class

End Namespace
