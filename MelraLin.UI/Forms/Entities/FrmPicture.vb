' Edits one Picture in a form derived from FrmEntity, overriding its save, new, clone, delete,
' refresh and load hooks with picture-specific work through PictureManager. The constructor adds a
' times-used status label and an edit-picture toolbar button, then clones and loads the entity.
' LoadEntity and the property-changed handler keep that button enabled exactly while the Picture
' holds image data. The button opens a modal editor whose OK result can replace that image.
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Managers
Imports MelraLin.BLL.Extensions

Namespace Forms.Entities
Public Class FrmPicture
    Inherits FrmEntity

#Region " Constructor "

    Public Sub New()
        Me.New(New Picture)
    End Sub

    ''' <summary>
    ''' The edit button starts disabled; the LoadEntity call at the end of this constructor enables
    ''' it when the cloned Picture has image data.
    ''' </summary>
    Public Sub New(ByVal ent As Picture)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add control specific properties
        Me.StaEntityBaseTimesUsed = New System.Windows.Forms.ToolStripStatusLabel("(0)", My.Resources.BitmapResource.connect)
        StatusStripItems.Insert(1, Me.StaEntityBaseTimesUsed)

        ' The separator is added before the edit button so the button sits in its own group after
        ' the existing toolbar items.
        ToolStripItems.Add(New ToolStripSeparator)

        Me.TlbEntityBaseEditPicture = New ToolStripButton
        Me.TlbEntityBaseEditPicture.Text = My.Resources.CommonLanguage.OpenPictureInEditor
        Me.TlbEntityBaseEditPicture.Image = My.Resources.BitmapResource.picture_edit
        Me.TlbEntityBaseEditPicture.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TlbEntityBaseEditPicture.Enabled = False
        ToolStripItems.Add(Me.TlbEntityBaseEditPicture)


        ' A Nothing result from Clone is replaced by a blank Picture plus a message, so LoadEntity
        ' never receives Nothing.
        Picture = ent.Clone(New PictureManager)

        If Picture Is Nothing Then
            Picture = New Picture
            ShowNoLongerExistsMessage()
        End If

        LoadEntity()
    End Sub

#End Region

#Region " Properties "

    Public Property Picture() As Picture
        Get
            Return DirectCast(Entity, Picture)
        End Get
        Set(ByVal Value As Picture)
            Entity = Value
        End Set
    End Property

#End Region

#Region " Methods "

    Protected Overrides Function SaveEntity() As Boolean

        ' Only Nothing is rejected, so an empty Name passes; either failed check returns False
        ' before PictureManager.Save or the base save runs.
        If Picture.Name Is Nothing Then
            MessageBox.Show(My.Resources.CommonLanguage.SavePictureNoName, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If Picture.Picture Is Nothing Then
            MessageBox.Show(My.Resources.CommonLanguage.SavePictureNoPicture, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If


        Dim m As New PictureManager
        m.Save(Picture)

        Return MyBase.SaveEntity()
    End Function

    Protected Overrides Function NewEntity() As Boolean

        ' If the base declines, the function falls through to its default False and the current
        ' Picture stays loaded.
        If MyBase.NewEntity Then
            Picture = New Picture
            LoadEntity()
            Return True
        End If

    End Function

    Protected Overrides Function CloneEntity() As Boolean

        ' MarkDirty comes after LoadEntity, so the copy ends up flagged as changed; e.g. Name
        ' "Beach" becomes "Beach", a space and the clone suffix.
        If MyBase.CloneEntity() Then
            Picture.MarkNew()
            Picture.Name = Picture.Name & Space(1) & My.Resources.CommonLanguage.EntityBaseFormClone
            LoadEntity()
            Picture.MarkDirty()
            Return True
        End If

    End Function

    Protected Overrides Sub DeleteEntity()

        MyBase.DeleteEntity()

        Dim edm As New Dialogs.EntityDeleteManager(Of Picture)(New PictureManager, Picture)
        ' Both handlers are attached before Delete so neither event is raised unobserved.
        AddHandler edm.AfterDelete, AddressOf OnEntityDeleted
        AddHandler edm.BeforeDelete, AddressOf OnEntityBeforeDelete
        edm.Delete()

    End Sub

    Protected Overrides Sub RefreshEntity()
        Dim m As New PictureManager

        ' A missing record keeps the current Picture and only shows a message; the base refresh
        ' runs in both cases.
        If m.Exists(Picture.Id) Then
            Picture = m.GetPicture(Picture.Id)
        Else
            UnableToLoadMessage()
        End If

        MyBase.RefreshEntity()
    End Sub

    Protected Overrides Sub LoadEntity()
        ' The button state is recomputed on every load, so a new or refreshed Picture without
        ' image data cannot open the editor.
        Me.TlbEntityBaseEditPicture.Enabled = Not Picture.Picture Is Nothing
        Me.TabSummary.Entity = Picture
        Me.CntPictureGeneralEditor.Picture = Picture
        Me.CntPicturePictureEditor.Picture = Picture
        Me.StaEntityBaseTimesUsed.Text = Picture.TimesUsed
        MyBase.LoadEntity()
    End Sub

#End Region

#Region " Eventhandlers "

    ''' <summary>
    ''' Eventhandler - Control event
    ''' </summary>
    Protected Overrides Sub EntityPropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        ' Only the "Picture" property is handled: the button state is re-evaluated and the picture
        ' editor reloads its image, while other property names are ignored.
        If e.PropertyName = "Picture" Then
            Me.TlbEntityBaseEditPicture.Enabled = Not Picture.Picture Is Nothing
            Me.CntPicturePictureEditor.LoadPicture()
        End If
    End Sub

    Private Sub TlbEntityBaseEditPicture_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles TlbEntityBaseEditPicture.Click

        ' Guards against a click when no image is present.
        If Picture.Picture Is Nothing Then
            Exit Sub
        End If

        Using frm As New UI.Components.PictureEditor.FrmPictureEditor(Picture.Picture)

            ' Cancel, or OK with no PictureDestination, leaves the image unchanged; the Using
            ' block disposes the dialog in every case.
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If Not frm.PictureDestination Is Nothing Then
                    Picture.Picture = frm.PictureDestination
                    ' After a replacement the picture tab is selected so the new image is shown.
                    Me.TabEnitity.SelectedTab = Me.TabEntityBasePicture
                End If
            End If
        End Using
    End Sub

#End Region

End Class
End Namespace
