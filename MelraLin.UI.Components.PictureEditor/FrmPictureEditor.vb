' Lets the user zoom a bitmap and crop a region from it in a dialog, exposing the crop through
' PictureDestination. The constructor stores the original, and a clone of it becomes the working
' source. Every assignment to PictureSource resizes the source box and raises PictureChanged,
' whose handler shows the image and its size. Zoom buttons replace the source with a scaled copy
' of the current source, so each step builds on the last, while reset points the source back at
' the original itself. Ending a selection fills the destination, and Accept closes with OK.
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Components.Events

Public Class FrmPictureEditor
#Region "Declare Event"
    Public Event PictureChanged(sender As Object, e As EventArgs)

#End Region

    Public Sub New(pic As Bitmap)
        InitializeComponent()
        Me.PictureOriginal = pic
    End Sub

#Region "Declare Property"
    Private _picture_orginal As Bitmap
    Private _picture_source As Bitmap
    Private _picture_destination As Bitmap

    ''' <summary>
    ''' The setter reads the bitmap's size, so assigning Nothing throws.
    ''' </summary>
    Public Property PictureSource() As Bitmap
        Get
            Return _picture_source
        End Get
        Set(value As Bitmap)
            _picture_source = value
            Me.PicSource.Width = _picture_source.Width
            Me.PicSource.Height = _picture_source.Height
            Me.OnPictureChanged()
        End Set
    End Property

    Public Property PictureOriginal As Bitmap
        Get
            Return _picture_orginal
        End Get
        Set(value As Bitmap)
            _picture_orginal = value
            ' Cloning keeps the original untouched, so the zoom handlers may dispose the working
            ' copy.
            Me.PictureSource = CType(value.Clone, Bitmap)
        End Set
    End Property

    Public ReadOnly Property PictureDestination As Bitmap
        Get
             Return _picture_destination
        End Get
    End Property
#End Region

    Public Sub OnPictureChanged()
        RaiseEvent PictureChanged(Me, New EventArgs)
    End Sub


    Private Sub ResetPicture()
        ' This assigns the original object itself, not a copy, so source and original are the same
        ' object until the next zoom.
        Me.PictureSource = Me.PictureOriginal
    End Sub

    Private Sub FrmPictureEditor_PictureChanged(sender As Object, e As EventArgs) Handles Me.PictureChanged
        Me.PicSource.Image = Me.PictureSource
        Me.StaEditorSourceSize.Text = String.Format("{0} x {1}", Me.PictureSource.Width, Me.PictureSource.Height)
    End Sub

    Private Sub TlbZoomReset_Click(sender As Object, e As EventArgs) Handles TlbZoomReset.Click
        Me.ResetPicture()
    End Sub

    Private Sub TlbEditorZoomIn_Click(sender As Object, e As EventArgs) Handles TlbEditorZoomIn.Click
        Dim old As Bitmap = Me.PictureSource
        Me.PictureSource = PictureHelper.Zoom(old, 1.1)
        ' Only replaced intermediate bitmaps are disposed, because disposing the original would
        ' break later resets.
        If old IsNot Me.PictureOriginal Then old.Dispose()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim old As Bitmap = Me.PictureSource
        Me.PictureSource = PictureHelper.Zoom(old, 0.9)
        If old IsNot Me.PictureOriginal Then old.Dispose()
    End Sub

    Private Sub TlbEditorSelectHand_CheckStateChanged(sender As Object, e As EventArgs) Handles TlbEditorSelectHand.CheckStateChanged
        Me.PanSource.EnableScrollingHand = Me.TlbEditorSelectHand.Checked
        ' The two toggles mirror each other, and the echo stops because CheckStateChanged fires
        ' only on an actual change.
        Me.TlbEditorSelectPicture.Checked = Not Me.TlbEditorSelectHand.Checked
    End Sub

    Private Sub TlbEditorSelectPicture_CheckStateChanged(sender As Object, e As EventArgs) Handles TlbEditorSelectPicture.CheckStateChanged
        Me.TlbEditorSelectHand.Checked = Not Me.TlbEditorSelectPicture.Checked
        Me.PicSource.EnableCropping = Me.TlbEditorSelectPicture.Checked
    End Sub

    Private Sub PicSource_SelectionChanged(sender As Object, e As SizeEventArgs) Handles PicSource.SelectionChanged
        Me.StaEditorSelectionSize.Text = String.Format("{0} x {1}", e.Size.Width, e.Size.Height)
    End Sub

    Private Sub PicSource_SelectionEnded(sender As Object, e As EventArgs) Handles PicSource.SelectionEnded
        Me._picture_destination = Me.PicSource.GetCroppedImage
        Me.PicDestination.Image = Me._picture_destination
        Me.StaEditorCropSize.Text = String.Format("{0} x {1}", Me.PicDestination.Image.Width, Me.PicDestination.Image.Height)
    End Sub

    Private Sub TlbEditorAccept_Click(sender As Object, e As EventArgs) Handles TlbEditorAccept.Click
        ' PictureDestination stays Nothing if no selection has ended.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
