Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Forms.Entities

Namespace Forms.Browsers
''' <summary>
''' Lets the user choose the kind of record to make; SelectedEntity gives the form of a new record
''' of that kind, made by the form pool.
''' </summary>
Public Class FrmEntityBrowser
    Inherits Components.ItemBrowser.FrmBaseBrowser

    ''' <summary>
    ''' Stored in each BrowseItem.Tag and read back in SelectedEntity.
    ''' </summary>
    Private Enum EntityTypes
        Contact = 0
        Company = 1
        Address = 2
        Picture = 3
    End Enum

    ''' <summary>
    ''' The pool that makes and keeps the entity forms; it must be set before SelectedEntity is read.
    ''' </summary>
    Public Property EntityFormPool As EntityFormManager

    ''' <summary>
    ''' The form of a new record of the chosen kind.
    ''' </summary>
    Public ReadOnly Property SelectedEntity() As FrmEntity
        Get
            Select Case CType(Me.SelectedItem.Tag, EntityTypes)
                Case EntityTypes.Contact
                    Return EntityFormPool.NewEntityBaseForm(New Contact)
                Case EntityTypes.Company
                    Return EntityFormPool.NewEntityBaseForm(New Company)
                Case EntityTypes.Address
                    Return EntityFormPool.NewEntityBaseForm(New Address)
                Case Else
                    Return EntityFormPool.NewEntityBaseForm(New Picture)
            End Select
        End Get
    End Property

    Public Sub New()
        MyBase.New()

        Me.Text = My.Resources.CommonLanguage.EntityBrowserTitle

        Dim entities As String = My.Resources.CommonLanguage.EntityBrowserCategoryEntities
        Dim other As String = My.Resources.CommonLanguage.EntityBrowserCategoryOther
        BrowsableItems.Add(New BrowseItem(My.Resources.CommonLanguage.ToolStripButtonNewContactToolTipText, My.Resources.CommonLanguage.EntityBrowserContactDescription, entities) With {.Image = My.Resources.BitmapResource.user_add, .Tag = EntityTypes.Contact})
        BrowsableItems.Add(New BrowseItem(My.Resources.CommonLanguage.ToolStripButtonNewCompanyToolTipText, My.Resources.CommonLanguage.EntityBrowserCompanyDescription, entities) With {.Image = My.Resources.BitmapResource.building_add, .Tag = EntityTypes.Company})
        BrowsableItems.Add(New BrowseItem(My.Resources.CommonLanguage.ToolStripButtonNewAddressToolTipText, My.Resources.CommonLanguage.EntityBrowserAddressDescription, other) With {.Image = My.Resources.BitmapResource.house_add, .Tag = EntityTypes.Address})
        BrowsableItems.Add(New BrowseItem(My.Resources.CommonLanguage.ToolStripButtonNewPictureToolTipText, My.Resources.CommonLanguage.EntityBrowserPictureDescription, other) With {.Image = My.Resources.BitmapResource.picture_add, .Tag = EntityTypes.Picture})
    End Sub

End Class
End Namespace
