' Edits a Contact's phone, mobile, fax, IM and website fields, and passes the entity to CntEmails.
' Assigning Contact raises ContactChanged, which LoadContact handles to fill the text boxes; each
' box's TextChanged handler then writes its text straight back to that same Contact.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Settings

Namespace UserControls.Edit
Public Class ContactContactEditor

    Public Event ContactChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Private _contact As Contact
#Region "Properties"

    Public Property Contact() As Contact
        Get
            Return _contact
        End Get
        Set(ByVal value As Contact)
            _contact = value
            ' Every assignment reloads the fields through the event, even when the same Contact is
            ' assigned again.
            OnContactChanged()
        End Set
    End Property

#End Region


    Public Sub OnContactChanged()
        RaiseEvent ContactChanged(Me, New EventArgs)
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Sub LoadContact() Handles Me.ContactChanged
        ' When Nothing is assigned, the boxes keep showing the previous contact's values.
        If _contact Is Nothing Then
            Exit Sub
        End If


        CntEmails.Entity = Contact
        ' Changing a box's Text fires its TextChanged handler, which writes the same value back to
        ' Contact.
        TxtFax.Text = Contact.Fax
        TxtIM.Text = Contact.IM
        TxtMobilePhone.Text = Contact.Mobile
        TxtPhone.Text = Contact.Phone
        TxtWebsite.Text = Contact.Website
    End Sub

    Private Sub TxtPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPhone.TextChanged
        ' Writes on every keystroke, so Contact always matches the box.
        Contact.Phone = TxtPhone.Text
    End Sub

    Private Sub TxtMobilePhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMobilePhone.TextChanged
        Contact.Mobile = TxtMobilePhone.Text
    End Sub

    Private Sub TxtFax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFax.TextChanged
        Contact.Fax = TxtFax.Text
    End Sub

    Private Sub TxtIM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtIM.TextChanged
        Contact.IM = TxtIM.Text
    End Sub

    Private Sub TxtWebsite_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtWebsite.TextChanged
        Contact.Website = TxtWebsite.Text
    End Sub

End Class
End Namespace
