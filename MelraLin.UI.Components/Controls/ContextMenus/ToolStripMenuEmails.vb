' Menu item that shows an embedded ContextMenuEmails as its submenu and forwards Emails to it,
' which must be set before the submenu opens.
Imports MelraLin.Domain.Interfaces

Namespace Controls.ContextMenus
Public Class ToolStripMenuEmails
    Inherits Windows.Forms.ToolStripMenuItem

#Region "Constructor"
    Sub New()
        'Initialize the control
        Me.Text = My.Resources.CommonLanguage.Email
        Me.Image = My.Resources.BitmapResources.email
        Me.DropDown = CmsEmails
    End Sub
#End Region

#Region "Public properties"
    Property Emails As IEmailable
        Get
            Return CmsEmails.Emails
        End Get
        Set(ByVal value As IEmailable)
            CmsEmails.Emails = value
        End Set
    End Property
#End Region

#Region "Embedded custom contextmenu"
    Dim CmsEmails As New ContextMenuEmails
#End Region
End Class
End Namespace
