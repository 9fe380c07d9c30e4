' A picture box that, while its AutoSize flag is on, picks the size mode on every paint: Zoom when
' the image is larger than the control, CenterImage otherwise. Setting a different Image raises
' BeforeImageChanged, swaps the image, invalidates, and then raises AfterImageChanged.
' ShowFullSizePicture opens the current image in a separate resizable window built from another
' instance of this control.
Imports System.Windows.Forms

Namespace Controls.ExtendedBasis
    ''' <summary>
    ''' Extends the standard picturebox class by adding an autosize function, if enabled the pictureboxsizemode and zoom or center image are set automatically just like the autosize function of the picture box in .net 3.5
    ''' </summary>
    Public Class PictureBoxAutoSize

        Inherits PictureBox


        Event AfterImageChanged(sender As Object, e As EventArgs)
        Event BeforeImageChanged(sender As Object, e As EventArgs)
        Private _autoSize As Boolean = True
        ''' <summary>
        ''' Shadows rather than overrides, so the change events fire only when the image is set
        ''' through a reference typed as this class; assigning the same object again raises nothing.
        ''' </summary>
        Public Overridable Shadows Property Image As Image
            Get
                Return MyBase.Image
            End Get
            Set(value As Image)
                If Not MyBase.Image Is value Then
                    OnBeforeImageChanged()
                    MyBase.Image = value
                    Invalidate()
                    OnAfterImageChanged()
                End If
            End Set
        End Property

        <System.ComponentModel.Browsable(True)> _
        Public Overrides Property AutoSize() As Boolean
            Get
                Return _autoSize
            End Get
            Set(value As Boolean)
                _autoSize = value
                OnAutoSizeChanged(New EventArgs)
            End Set
        End Property

        Public Sub ShowFullSizePicture()
            If Not Image Is Nothing Then
                Dim picForm As New Form
                With picForm
                    Dim lpic As PictureBoxAutoSize = New PictureBoxAutoSize()
                    lpic.Dock = DockStyle.Fill
                    lpic.Image = Image
                    lpic.Parent = picForm
                    .FormBorderStyle = FormBorderStyle.SizableToolWindow
                    .ShowInTaskbar = True
                    .Width = lpic.Image.Width
                    .Height = lpic.Image.Height
                    .Text = My.Resources.CommonLanguage.Picture
                    .Controls.Add(New PictureBox)
                    .MaximizeBox = True
                    .MinimizeBox = True

                    ' Show is non-modal, so the method returns at once while the window stays open
                    ' on its own.
                    .Show()
                End With

            End If
        End Sub
        Protected Sub OnAfterImageChanged()
            RaiseEvent AfterImageChanged(Me, New EventArgs)
        End Sub

        Protected Sub OnBeforeImageChanged()
            RaiseEvent BeforeImageChanged(Me, New EventArgs)
        End Sub

        Protected Overrides Sub OnPaint(pe As PaintEventArgs)

            MyBase.OnPaint(pe)

            If Not Image Is Nothing And (AutoSize = True) Then
                ' Either dimension overflowing selects Zoom: an 800x300 image in a 400x400 control
                ' is zoomed, while a 300x300 one is centered.
                If Image.Size.Width > Size.Width Or Image.Size.Height > Size.Height Then
                    SizeMode = PictureBoxSizeMode.Zoom
                    AutoSize = True
                Else
                    SizeMode = PictureBoxSizeMode.CenterImage
                    AutoSize = True
                End If
            End If

        End Sub

    End Class


End Namespace
