' Shows a read-only comment editor that fills the tab page, with a top toolbar holding a single
' pencil button. Assigning Comment hands the object to the editor. Refresh reloads the editor's
' content. Clicking the pencil raises EditCommentClicked so the owner can open its own editing UI,
' since this page never edits the comment itself.
Imports MelraLin.Domain.Interfaces
Imports MelraLin.UI.Components.UserControls.Edit

Namespace Controls.TabPages
Public Class CommentTabPage
    Inherits TabPage

    Private TlbComment As ToolStrip
    Private TlbCommentOpenProperties As System.Windows.Forms.ToolStripButton

    Private CntComment As CommentEditor
    Private _comment As ICommentable

    Public Event EditCommentClicked(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' When showEditControls is False, the toolbar and its edit button are hidden, so
    ''' EditCommentClicked cannot be raised from the UI.
    ''' </summary>
    Public Sub New(ByVal showEditControls As Boolean)
        MyBase.New()
        CntComment = New CommentEditor
        With CntComment
            .Parent = Me
            ' Editing happens outside this page, so the embedded editor is kept read-only and its
            ' own toolbar is hidden.
            .ReadOnly = True
            .HideToolbar = True
            .Dock = DockStyle.Fill
        End With

        TlbComment = New ToolStrip
        With TlbComment
            .Parent = Me
            .GripStyle = ToolStripGripStyle.Hidden
            .Dock = DockStyle.Top
            .Visible = showEditControls
        End With


        ' The handler resolves to the two-argument overload, which matches the button's click
        ' signature and forwards to the parameterless one.
        TlbCommentOpenProperties = New System.Windows.Forms.ToolStripButton(Nothing, My.Resources.BitmapResources.pencil, AddressOf OnEditCommentClicked)
        TlbCommentOpenProperties.ToolTipText = My.Resources.CommonLanguage.TabPageEditButton
        TlbComment.Items.Add(TlbCommentOpenProperties)

    End Sub


    Public Property Comment() As ICommentable
        Get
            Return _comment
        End Get
        Set(ByVal value As ICommentable)
            _comment = value
            ' Only hands the object over; Refresh is what calls LoadComment to redisplay its
            ' content.
            CntComment.Comment = _comment
        End Set
    End Property

    Private Sub OnEditCommentClicked()
        RaiseEvent EditCommentClicked(Me, New EventArgs())
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        CntComment.LoadComment()
    End Sub
    Private Sub OnEditCommentClicked(ByVal sender As System.Object, ByVal e As EventArgs)
        OnEditCommentClicked()
    End Sub
End Class
End Namespace
