Imports MelraLin.UI.Common.Helpers
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.My
Imports System.Windows.Forms
Imports System.IO
Namespace UserControls.Edit
''' <summary>
''' Control that displays a Picture object whose properties can be edited.
''' Every time a picture gets loaded/searched/created a Picture object is passed. 
''' As a consequence this control will require such an object to be passed.
''' </summary>
''' <remarks></remarks>
Public Class PicturePictureEditor

#Region "constants"
    ' Constant value in pixels that represents the height or width of the image from which 
    ' it is considered to be too big. This is only for displaying a warning.
    Private Const PICTURE_SIZE_WARNING As Integer = 300

    ' Value that by default will be the filename for a image dragged into an area of this control
    Private Const PICTURE_ENTER_DRAGDROP_PREFIX As String = "DG_"

    ' Value that is default used if an image is pasted from the clipboard. 
    Private Const PICTURE_ENTER_CLIPBOARD_PREFIX As String = "FC_"
#End Region

#Region "Construction events"
    ''' <summary>
    ''' Event raised when the Picture property changes. It will reflect the changes on the control.
    ''' </summary>
    ''' <param name="sender">_picture</param>
    ''' <param name="e">Not applicable</param>
    ''' <remarks></remarks>
    Public Event PictureChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Creates a new instance of the <see cref="PicturePictureEditor">PicturePictureEditor</see>
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

    End Sub

#End Region

#Region "Properties and variables"
    ' Store the Picture to edit.
    Private WithEvents _picture As Picture

    Public Property Picture() As Picture
        Get
            Return Me._picture
        End Get
        Set(ByVal value As Picture)
            Me._picture = value
            ' This raises the event even when the same object is assigned again.
            OnPictureChanged()
        End Set
    End Property
    ''' <summary>
    ''' Sub to enable other objects to raise an <see cref="PictureChanged">PictureChanged</see> 
    ''' eventargs object.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OnPictureChanged()
        RaiseEvent PictureChanged(Me, New System.EventArgs)
    End Sub
#End Region

#Region "Drag and drop events"
    ''' <summary>
    ''' After a file has been dropped into this control, the object gets refreshed with
    ''' the updated information (filename, datetime value)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PicturePictureEditor_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' Any exception here, including an unset Picture or an unreadable file, is reported to
        ' the user. The image is loaded before FileName is changed.
        Try
            'Load the image from memory so the source file is not kept open
            Dim loaded As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(Me.GetFilename(e))))

            'Refresh values filename to default value : [PICTURE_ENTER_DRAGDROP_PREFIX + datetime in ticks]
            Picture.FileName = PICTURE_ENTER_DRAGDROP_PREFIX & Now.Ticks

            'Refresh value of the picture proper
            Picture.Picture = loaded

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Subroutine when a file is dragged into the area of this control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PicturePictureEditor_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' The drop is offered only for exactly one file with an image extension. A Nothing from
        ' GetFilename refuses it.
        If Me.GetFilename(e) <> Nothing Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
#End Region

#Region "Drag and drop aux functions"

    ''' <summary>
    ''' Gets the filename when a file has been dropped in this control.
    ''' It will be accepted if the file is an image file. 
    ''' Else a null value will be returned.
    ''' </summary>
    ''' <param name="e">System.Windows.Forms.DragEventArgs</param>
    ''' <returns>Filename if valid file. Else Nothing (null)</returns>
    ''' <remarks></remarks>
    Protected Function GetFilename(ByVal e As System.Windows.Forms.DragEventArgs) As String
        Dim retVal As String = Nothing

        'Get the array of filenames.
        Dim fileNames As Array = TryCast(e.Data.GetData("FileName"), Array)

        'Check that there is a single file
        If fileNames Is Nothing OrElse fileNames.Length <> 1 OrElse _
           Not (TypeOf fileNames.GetValue(0) Is String) Then
            ' No data, no files, several files or a non-string entry all yield Nothing.
            Return Nothing
        End If

        'set retval to empty (clean)
        retVal = Nothing

        'Get the filename to check if it is a picture
        Dim tmpString As String = DirectCast(fileNames, String())(0).ToLower

        'Check the extension
        If tmpString.EndsWith(".jpg") Or tmpString.EndsWith(".jpeg") Or _
        tmpString.EndsWith(".png") Or tmpString.EndsWith(".bmp") Or _
        tmpString.EndsWith(".gif") Then
            ' The extension test is case-insensitive, but the path is returned with its original
            ' casing, e.g. "A.JPG".
            retVal = DirectCast(fileNames, String())(0)
        End If

        'return value
        Return retVal
    End Function

#End Region

#Region "Items changes events"
    ''' <summary>
    ''' Loads the picture fields
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadPicture() Handles Me.PictureChanged
        ' With no Picture set, the fields keep whatever they showed before.
        If Not Me._picture Is Nothing Then
            'Load picture
            Me.TxtFilename.Text = Me.Picture.FileName
            Me.TxtExtension.Text = Me.Picture.Extension
            Me.TxtSize.Text = String.Format("{0} X {1}", Me.Picture.Size.Width, Me.Picture.Size.Height)
            Me.PicPreview.Image = Me.Picture.Picture
            Me.PicWarning.Visible = Me.Picture.Size.Width >= PICTURE_SIZE_WARNING _
                                    Or _
                                    Me.Picture.Size.Height >= PICTURE_SIZE_WARNING
        End If
    End Sub

    Private Sub _picture_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _picture.PropertyChanged
        ' The fields reload only on a "Picture" change, so a FileName change on its own does not
        ' reach the display.
        If e.PropertyName = "Picture" Then
            Me.LoadPicture()
            ' The warning is recomputed here and in LoadPicture, so replacing the Picture property
            ' updates it as well. It shows when either side reaches 300
            ' pixels, so 300 x 120 warns and 299 x 299 does not.
            Me.PicWarning.Visible = Me.Picture.Picture.Width >= PICTURE_SIZE_WARNING _
                                    Or _
                                    Me.Picture.Picture.Height >= PICTURE_SIZE_WARNING
        End If
    End Sub
#End Region

#Region "Auxillary functions to fill object with valid values"
    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        Dim image As Bitmap = PictureHelper.GetValidImageFromDisk()
        If Not image Is Nothing Then
            ' FileName is assigned before the image so that the reload triggered by the image
            ' change already shows the new name. The Picture property must be set beforehand, or
            ' this line throws.
            Me.Picture.FileName = CStr(image.Tag)
            Me.Picture.Picture = image
        End If
    End Sub

    Private Sub BtnFromClipBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFromClipBoard.Click
        Dim image As Bitmap = PictureHelper.GetImageFromClipBoard()
        If image Is Nothing Then
            MessageBox.Show(My.Resources.CommonLanguage.PictureEditorNoImageFoundOnClipboard, My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Same order as in Browse: name first, then image. The name is the prefix followed by
            ' the current tick count.
            Me.Picture.FileName = PICTURE_ENTER_CLIPBOARD_PREFIX & Now.Ticks
            Me.Picture.Picture = image
        End If
    End Sub
#End Region

End Class
End Namespace
