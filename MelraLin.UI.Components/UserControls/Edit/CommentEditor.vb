' Lets the user view and edit the text of an ICommentable in a text box with a toolbar. Assigning
' Comment raises CommentChanged, which this control handles itself in LoadComment to copy the
' object's text into TxtComments. Edits in TxtComments are then written back through the
' TextChanged handler. The Loading flag is shared by those two handlers, so loading the text from
' code is not written straight back into the object. Links clicked in the text are sent to an
' external browser or mail helper, chosen by their prefix.
Imports MelraLin.Domain.Interfaces
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Service
Imports MelraLin.UI.Common.Forms.InputBoxes

Namespace UserControls.Edit
Public Class CommentEditor

#Region " Events "
    Event CommentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
#End Region

#Region " Fields, Properties "
    ' -- This field is used to prevent one level of recursion
    Dim Loading As Boolean

    Dim _comment As ICommentable
    Public Property Comment() As ICommentable
        Get
            Return _comment
        End Get
        Set(ByVal value As ICommentable)
            _comment = value
            ' Because the event is raised on every assignment, setting the same object again still
            ' reloads the text box.
            OnCommentChanged()
        End Set
    End Property

    Dim _readOnly As Boolean = False
    <System.ComponentModel.Browsable(True)> Public Property [ReadOnly]() As Boolean
        Get
            Return _readOnly
        End Get
        Set(ByVal value As Boolean)
            _readOnly = value
            TxtComments.ReadOnly = _readOnly
            ' The back colour is set to white in both states, so a read-only box keeps the same
            ' look as an editable one.
            TxtComments.BackColor = Color.White
        End Set
    End Property

    Dim _hideToolbar As Boolean = False
    <System.ComponentModel.Browsable(True)> Public Property HideToolbar() As Boolean
        Get
            Return _hideToolbar
        End Get
        Set(ByVal value As Boolean)
            _hideToolbar = value
            TlbComments.Visible = Not _hideToolbar
        End Set
    End Property
#End Region

#Region " Constructors "
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region " Methods "
    Sub OnCommentChanged()
        RaiseEvent CommentChanged(Me, New EventArgs)
    End Sub
    Private Sub ProcessLink(ByVal link As String)
        ' The prefix checks are case-sensitive, and anything that matches neither these nor
        ' mailto: falls through to the warning box.
        If (link.StartsWith("www.") Or link.StartsWith("http:/") Or link.StartsWith("https:/")) Then
            Dim extUrl As New MelraLin.UI.Common.Extern.URL(MelraLin.UI.Settings.Configuration.ApplicationMessageApplicationURL)
            extUrl.externUrl(link)
        ElseIf (link.StartsWith("mailto:")) Then
            Dim extMail As New MelraLin.UI.Common.Extern.Mail(MelraLin.UI.Settings.Configuration.ApplicationMessageApplicationEmail)
            extMail.externSendMail(link, Nothing, Nothing)
        Else
            MessageBox.Show(My.Resources.CommonLanguage.MessageBoxInformation, _
            My.Resources.CommonLanguage.MessageBoxInformation, _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Warning)
        End If
    End Sub
#End Region

#Region " Event Handlers "
    Sub LoadComment() Handles Me.CommentChanged
        ' Setting Comment to Nothing leaves the previous text in the box rather than clearing it.
        If _comment IsNot Nothing Then
            ' SET LOADING TO PREVENT ONE LEVEL OF RECURSION
            Loading = True
            TxtComments.Text = _comment.Comment
            Loading = False
        End If
    End Sub
    Private Sub TxtComments_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TxtComments.TextChanged
        If Not Loading Then
            Comment.Comment = TxtComments.Text
        End If
    End Sub
    Private Sub TxtComments_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) _
        Handles TxtComments.LinkClicked
        ProcessLink(e.LinkText)
    End Sub
#End Region

End Class
End Namespace
