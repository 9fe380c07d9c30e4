' A split button that opens existing entity forms or creates new ones through a shared form
' manager. Clicking the button face shows a modal browser that is handed the same manager; if the
' browser returns OK, the form it selected is shown. Each drop-down item instead builds a new,
' empty entity of one type and asks the manager for its form. The manager is set in the
' constructor and every click handler uses it.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Forms.Browsers
Imports MelraLin.UI.Common

Namespace Controls.ToolStripButtons

Public Class ToolStripButtonNewEntity
    Inherits ToolStripSplitButton

#Region " Global Form Variables "
	
	Dim CmsAddNewContact As ToolStripMenuItem
    Dim CmsAddNewCompany As ToolStripMenuItem
    Dim CmsAddNewPicture As ToolStripMenuItem
	Dim CmsAddNewAddress As ToolStripMenuItem
    
    Private _EntityFromPool As EntityFormManager
    Public Property EntityFromPool() As EntityFormManager
        Get
            Return _EntityFromPool
        End Get
        Set(ByVal value As EntityFormManager)
            _EntityFromPool = value
        End Set
    End Property

#End Region

#Region " Constructor "

    Public Sub New(ByVal p As EntityFormManager)
		
        ' hook-up the Form-Pool ' important
        EntityFromPool = p
		
		' This overload wires each item's Click event to a handler with no parameters, which
		' Visual Basic accepts through relaxed delegate conversion.
		CmsAddNewAddress = New ToolStripMenuItem(My.Resources.CommonLanguage.ToolStripButtonNewAddressToolTipText, My.Resources.BitmapResource.house_add, AddressOf OnCmsAddNewAddressClick)
        CmsAddNewCompany = New ToolStripMenuItem(My.Resources.CommonLanguage.ToolStripButtonNewCompanyToolTipText, My.Resources.BitmapResource.building_add, AddressOf OnCmsAddNewCompanyClick)
        CmsAddNewContact = New ToolStripMenuItem(My.Resources.CommonLanguage.ToolStripButtonNewContactToolTipText, My.Resources.BitmapResource.user_add, AddressOf OnCmsAddNewContactClick)
        CmsAddNewPicture = New ToolStripMenuItem(My.Resources.CommonLanguage.ToolStripButtonNewPictureToolTipText, My.Resources.BitmapResource.picture_add, AddressOf OnCmsAddNewPictureClick)

        ' add the drop down items above ' right click on ToolStrip Button
        DropDownItems.AddRange(New ToolStripItem() {CmsAddNewContact, CmsAddNewCompany, New ToolStripSeparator(), CmsAddNewAddress, CmsAddNewPicture})

        With Me
            ' visual properties below
            .Image = My.Resources.BitmapResource.application_view_icons_add
            .ToolTipText = My.Resources.CommonLanguage.ToolStripButtonNewEntityToolTipText

        End With
    End Sub

#End Region

    Protected Overrides Sub OnButtonClick(ByVal e As System.EventArgs)
        MyBase.OnButtonClick(e)

        Dim BrowseForEntityForm As New FrmEntityBrowser
        BrowseForEntityForm.EntityFormPool = EntityFromPool ' send the pool to the Browser So it knows that its open
        BrowseForEntityForm.ShowDialog()

        ' SelectedEntity is read only when the dialog ends with OK.
        If BrowseForEntityForm.DialogResult = Windows.Forms.DialogResult.OK Then

            BrowseForEntityForm.SelectedEntity.Show()

        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after its result has been read.
        BrowseForEntityForm.Dispose()

    End Sub
	
	Private Sub OnCmsAddNewContactClick()
        ' The manager builds the form for the new entity, and that form is shown without blocking.
        EntityFromPool.NewEntityBaseForm(New Contact).Show()
    End Sub

    Private Sub OnCmsAddNewCompanyClick()
        EntityFromPool.NewEntityBaseForm(New Company).Show()
    End Sub

    Private Sub OnCmsAddNewPictureClick()
        EntityFromPool.NewEntityBaseForm(New Picture).Show()
    End Sub

    Private Sub OnCmsAddNewAddressClick()
        EntityFromPool.NewEntityBaseForm(New Address).Show()
    End Sub
	
End Class

End Namespace
