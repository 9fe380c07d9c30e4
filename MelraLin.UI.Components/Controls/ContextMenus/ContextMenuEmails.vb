' Rebuilds a list of email addresses on each opening, with the default first and a separator
' before the others, and hands a clicked address to the external mail helper, which asks for
' confirmation according to a setting.
Imports System.Windows.Forms
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Interfaces

Namespace Controls.ContextMenus
Public Class ContextMenuEmails
    Inherits Windows.Forms.ContextMenuStrip

#Region "Constructor"
    Sub New()
        'Initialize the control
        Me.Text = "Email"
        ' Placeholder so the strip is not empty before the first Opening, which clears and
        ' rebuilds all items.
        Me.Items.Add(New ToolStripMenuItem())
    End Sub
#End Region

#Region "Public properties"
    Property Emails As IEmailable
#End Region

#Region "Share Event Handlers"
    Private Sub OnDropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Opening
        If Emails Is Nothing Then Throw New NullReferenceException("Emails can not be nothing")
        Me.Items.Clear()

        ' Deferred query excluding the default; it is evaluated again by Any and by the loop.
        Dim list = From eml In Emails.Emails Where eml <> Emails.DefaultEmail

        'Set default email
        If Emails.DefaultEmail IsNot Nothing Then
            Dim itm As New ToolStripMenuItem(Emails.DefaultEmail.Description, My.Resources.BitmapResources.email_default, AddressOf OnItemClick)
            ' Falls back to the raw address when there is no description; the tooltip always shows
            ' the address.
            If itm.Text Is Nothing Then itm.Text = Emails.DefaultEmail.Email
            itm.Tag = Emails.DefaultEmail
            itm.ToolTipText = Emails.DefaultEmail.Email
            Me.Items.Add(itm)
            If list.Any Then
                Me.Items.Add(New ToolStripSeparator())
            End If
        End If

        'Set additional emails
        For Each ent In list
            Dim itm As New ToolStripMenuItem(ent.Description, My.Resources.BitmapResources.email, AddressOf OnItemClick)
            If itm.Text Is Nothing Then itm.Text = ent.Email
            itm.Tag = ent
            itm.ToolTipText = ent.Email
            Me.Items.Add(itm)
        Next

        ' The label appears only when there is neither a default nor any listed email; a list
        ' holding only the default still shows the default.
        If (Emails.DefaultEmail Is Nothing) And (Emails.Emails.Count = 0) Then
            Dim befItem As New ToolStripMenuItem(My.Resources.CommonLanguage.EmailsNoAvailable, Nothing)
            befItem.Font = New Font(befItem.Font, FontStyle.Italic)
            Me.Items.Add(befItem)
        End If

    End Sub

    Private Sub OnItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Tag holds the Email set when the item was built.
        Dim ent As Email = CType(CType(sender, ToolStripMenuItem).Tag, Email)
        Dim extern As New Common.Extern.Mail
        extern.AskConfirmation = Settings.Configuration.ApplicationMessageApplicationEmail
        extern.externSendMail(ent.Email, Nothing, Nothing)
    End Sub
#End Region


End Class
End Namespace
