' A menu item whose submenu is rebuilt from the stored list of recently opened database paths each
' time it opens. Clicking a path raises RecentlyOpenedItemClicked with that path for the owner to
' handle. A delete-all entry asks for confirmation before clearing the stored list. The cleared
' list shows up the next time the submenu is rebuilt.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports MelraLin.UI.My.Resources

Namespace Controls.ContextMenus

    Public Class ContextMenuRecentlyOpened
        Inherits ToolStripMenuItem

        Public Event RecentlyOpenedItemClicked(ByVal sender As Object, ByVal e As RecentlyOpenedItemClickEventArgs)

        Public Sub New()
            Image = My.Resources.BitmapResource.page_white_magnify
            Text = "Recently opened"
            ' A placeholder child gives the item a drop-down, so the submenu can open and
            ' DropDownOpening fires. The opening handler then replaces the placeholder.
            DropDownItems.Add(New ToolStripMenuItem)
        End Sub


        Private Sub OnRecentlyOpenedItemClickEventArgs(ByVal path As String)
            RaiseEvent RecentlyOpenedItemClicked(Me, New RecentlyOpenedItemClickEventArgs(path))
        End Sub

        Private Sub ContextMenuViews_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DropDownOpening
            DropDownItems.Clear()

            Dim items = Settings.RecentlyOpened.getPaths(Settings.RecentlyOpened.LastOpendTypes.Database)

            Dim i As Integer = 1
            For Each item In items
                ' The ampersand makes the running number an access key. The first path shows as "1
                ' - " followed by the path, with 1 as its mnemonic.
                Dim menuItem As New ToolStripMenuItem(String.Format("&{0} - {1}", i, item))
                menuItem.Tag = item
                DropDownItems.Add(menuItem)
                ' menuItem is declared inside the loop, so each lambda captures its own item and
                ' raises the event with that item's path.
                AddHandler menuItem.Click, Sub() OnRecentlyOpenedItemClickEventArgs(CType(menuItem.Tag, String))

                i += 1
            Next

            ' The separator and delete-all entry appear only when at least one path exists.
            If items.Any Then
                DropDownItems.Add(New ToolStripSeparator)
                Dim menuItem As New ToolStripMenuItem(CommonLanguage.RecentlyOpenedDeleteAll)
                AddHandler menuItem.Click, AddressOf Me.DeleteAllRecently
                DropDownItems.Add(menuItem)
            End If


            ' The count is zero only when no paths came back. In that case a single italic entry
            ' tells the user the list is empty.
            If DropDownItems.Count = 0 Then
                DropDownItems.Add(New ToolStripMenuItem(CommonLanguage.RecentlyOpenedNone) With {.Font = New System.Drawing.Font(Font, System.Drawing.FontStyle.Italic)})
            End If
        End Sub

        ''' <summary>
        ''' Deleting happens only on Yes. The open submenu is not refreshed here; the next
        ''' DropDownOpening rebuilds it.
        ''' </summary>
        Private Sub DeleteAllRecently(ByVal sender As Object, ByVal e As EventArgs)
            If MessageBox.Show(My.Resources.CommonLanguage.RecentlyOpenedDeleteAllConfirm, My.Resources.CommonLanguage.MessageBoxQuestion, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                Settings.RecentlyOpened.deleteAll(Settings.RecentlyOpened.LastOpendTypes.Database)
            End If
        End Sub
    End Class

    Public Class RecentlyOpenedItemClickEventArgs
        Inherits EventArgs

        Private _Path As String

        Public Sub New(ByVal path As String)
            _Path = path
        End Sub
        Public ReadOnly Property Path() As String
            Get
                Return _Path
            End Get
        End Property

    End Class

End Namespace
