' Menu item that shows an embedded ContextMenuLocalize as its submenu and forwards Addresses to
' it, which must be set before the submenu opens.
Imports MelraLin.Domain.Interfaces

Namespace Controls.ContextMenus
Public Class ToolStripMenuLocalize
    Inherits Windows.Forms.ToolStripMenuItem

#Region "Constructor"
    Sub New()
        'Initialize the control
        Me.Text = My.Resources.CommonLanguage.Localize
        Me.Image = My.Resources.BitmapResources.map
        Me.DropDown = CmsLocalize
    End Sub
#End Region

#Region "Public properties"
    Property Addresses As IAddressable
        Get
            Return CmsLocalize.Addresses
        End Get
        Set(ByVal value As IAddressable)
            CmsLocalize.Addresses = value
        End Set
    End Property
#End Region

#Region "Embedded custom contextmenu"
    Dim CmsLocalize As New ContextMenuLocalize
#End Region
End Class
End Namespace
