Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common
Imports MelraLin.UI.Components.Controls.Tables
Imports MelraLin.UI.Forms.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.UI.Components.Events
Imports MelraLin.UI.Forms.Dialogs
Imports MelraLin.BLL.Managers

Namespace UserControls.Edit
Public Class PictureEditor

#Region " Events "


    ''' <summary>
    ''' Catches an event when the picture have changed. [LoadPicture()] will load the properties
    ''' in the Gui.
    ''' </summary>
    Public Event PictureChanged(ByVal sender As Object, ByVal e As System.EventArgs)


    ''' <summary>
    ''' Raised when the user wants to add a new picture.
    ''' </summary>
    Public Event AddNewPictureClicked(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region



#Region " Private Variables "

    Private WithEvents _picture As Picture

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Initializes a new instance of the <see cref="PictureEditor" /> class.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        LstPictures.AddColumn(EntityColumns.Picture_Id)
        LstPictures.AddColumn(EntityColumns.General_Image, 16, True)
        LstPictures.AddColumn(EntityColumns.Picture_Name, 150, True)
        LstPictures.AddColumn(EntityColumns.Picture_Extension, 100)
        LstPictures.AddColumn(EntityColumns.Picture_Size, 75, True)
        ' Build the table only after all columns are added.
        LstPictures.LoadColumns()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Gets or sets picture type.
    ''' </summary>
    Public Property Picture() As Picture
        Get
            Return _picture
        End Get
        Set(ByVal value As Picture)
            _picture = value
            ' Every assignment raises PictureChanged, even when the value is the same, and
            ' LoadPicture handles that event, so setting this property always refreshes the
            ' preview and the name box.
            OnPictureChanged()
        End Set
    End Property

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Takes care of an event if the picture is been changed.
    ''' </summary>
    Public Sub OnPictureChanged()
        RaiseEvent PictureChanged(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Takes care of an event if the user want to add an new picture.
    ''' </summary>
    Public Sub OnAddNewPictureClicked()
        RaiseEvent AddNewPictureClicked(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Takes care of an event when the picture is been changed. It caused
    ''' the properties from the picture be loaded in the Gui.
    ''' </summary>
    Public Sub LoadPicture() Handles Me.PictureChanged
        ' Nothing is the empty state. Both the preview and the name are cleared, so no stale
        ' picture stays on screen.
        If _picture Is Nothing Then
            PicPreview.Image = Nothing
            TxtName.Text = Nothing
            Return
        End If

        ' Load the properties
        TxtName.Text = _picture.Name
        PicPreview.Image = _picture.Picture
    End Sub

    ''' <summary>
    ''' Loads the list with the pictures.
    ''' </summary>
    Public Sub LoadPictureList()
        Dim pictureManager As New PictureManager
        ' Load all pictures into the table
        LstPictures.Entities = pictureManager.GetPictureList
        LstPictures.LoadEntities()
    End Sub

#End Region

#Region " Gui Events "

    Private Sub BtnClearPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearPicture.Click
        ' Clear the picture
        Picture = Nothing
    End Sub

    Private Sub LstPictures_EntityBaseClicked(ByVal sender As System.Object, ByVal e As MelraLin.UI.Components.Events.CellMouseObjectEventArgs(Of Domain.Entities.Picture)) Handles LstPictures.EntityClicked
        ' Clicking a row makes it the current picture. The setter then updates the preview.
        Picture = e.Object
    End Sub

    Private Sub BtnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddNew.Click
        OnAddNewPictureClicked()
    End Sub

    Private Sub TxtName_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtName.DoubleClick
        ' Open the front to edit the item
        If Picture IsNot Nothing Then
            ' Only opens when a picture is chosen. ShowDialog is modal, so the save and delete
            ' handlers run before this method returns.
            Dim pictureForm As New FrmPicture(Picture)
            AddHandler pictureForm.EntitySaved, Sub()
                                                     ' Take the saved entity from the form so the preview
                                                     ' and name show the values that were just stored.
                                                     Me.Picture = CType(pictureForm.Entity, Picture)
                                                     Me.LoadPicture()
                                                     Me.LoadPictureList()
                                                 End Sub
            AddHandler pictureForm.EntityDeleted, AddressOf FrmPicture_EntityDeleted
            pictureForm.ShowDialog()
            pictureForm.Dispose()
        End If
    End Sub

    Private Sub OpenPicturePropertyForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstPictures.DoubleClick, CmsPictureListOpen.Click
        ' Open the front to edit the item
        If LstPictures.GetSelectedEntities().Count = 1 Then
            ' The form swaps in a blank picture once it has deleted this one.
            Dim opened As Picture = LstPictures.GetSelectedEntities.ElementAtOrDefault(0)
            Dim pictureForm As New FrmPicture(opened)
            AddHandler pictureForm.EntitySaved, AddressOf FrmPicture_EntitySaved
            AddHandler pictureForm.EntityDeleted, Sub()
                                                       Me.LoadPictureList()
                                                       If Me.Picture = opened Then
                                                           Me.Picture = Nothing
                                                       End If
                                                   End Sub
            pictureForm.ShowDialog()
            pictureForm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Do the neccassary operations after an item is been saved.
    ''' </summary>
    Private Sub FrmPicture_EntitySaved(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadPictureList()
    End Sub

    Private Sub FrmPicture_BeforeDeleteSaved(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadPictureList()
    End Sub

    Private Sub CmsPictureListDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmsPictureListDelete.Click
        ' As with opening, delete only acts on a single selected row.
        If LstPictures.GetSelectedEntities().Count = 1 Then
            Dim selectedEntity = LstPictures.GetSelectedEntities.ElementAtOrDefault(0)
            Dim entityDeleteManager As New EntityDeleteManager(Of Picture)(New PictureManager, selectedEntity)
            AddHandler entityDeleteManager.AfterDelete, Sub()
                                                            Me.LoadPictureList()
                                                            ' Only clear the current choice when the deleted row
                                                            ' is the one being shown. Deleting another picture
                                                            ' keeps the current choice.
                                                            If Me.Picture = selectedEntity Then
                                                                Me.Picture = Nothing
                                                                Me.LoadPicture()
                                                            End If
                                                        End Sub
            ' The user is asked to confirm before the picture is removed.
            entityDeleteManager.AskConfimation = True
            entityDeleteManager.Delete()
        End If
    End Sub

#End Region

#Region " Other Events "

    ''' <summary>
    ''' Do the neccassary operations after an item is been deleted.
    ''' </summary>
    Private Sub FrmPicture_EntityDeleted(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadPictureList()
        ' Clearing through the property raises PictureChanged, which empties the preview and the
        ' name.
        Picture = Nothing
    End Sub

#End Region

End Class
End Namespace
