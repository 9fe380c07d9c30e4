Namespace Forms.Settings
''' <summary>
''' Shows the lines the address book's integrity check gave back ("ok" when nothing is wrong).
''' </summary>
Public Class FrmIntegrityCheck
    Inherits Form

    ''' <summary>
    ''' A null result throws at ToArray. An empty list shows an empty box.
    ''' </summary>
    Public Sub New(ByVal result As IList(Of String))
        Me.Text = My.Resources.CommonLanguage.IntegrityCheckTitle
        Me.ShowInTaskbar = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(420, 260)

        ' With word wrap off and both scroll bars on, each result line stays on one row. Anchoring
        ' all four sides makes the box grow with the dialog.
        Dim txtResult As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False,
                                           .Location = New Point(12, 12), .Size = New Size(396, 200),
                                           .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right,
                                           .Lines = result.ToArray()}
        ' Setting DialogResult closes a modal dialog when the button is clicked, so no click
        ' handler is needed.
        Dim btnClose As New Button With {.Text = My.Resources.CommonLanguage.EntityPanelContextMenuClose, .DialogResult = DialogResult.OK,
                                         .Location = New Point(318, 222), .Size = New Size(90, 26),
                                         .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
        Me.Controls.AddRange(New Control() {txtResult, btnClose})
        ' Making the same button both accept and cancel lets Enter and Escape each close the
        ' dialog with OK.
        Me.AcceptButton = btnClose
        Me.CancelButton = btnClose
    End Sub

End Class
End Namespace
