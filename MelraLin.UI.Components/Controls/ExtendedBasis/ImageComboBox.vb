' Draws a list-only combo box by hand, putting an icon from its image list to the left of each
' entry's text. Entries are expected to be ComboBoxImageItem objects, whose ImageIndex picks the
' icon; any other entry falls back to its ToString text. The constructor's owner-draw mode is what
' makes the framework call OnDrawItem for each entry.
Namespace Controls.ExtendedBasis
    Public Class ImageComboBox
        Inherits Windows.Forms.ComboBox

        ''' <summary>
        ''' Created empty so OnDrawItem can read ImageSize before any list is assigned; the property
        ''' setter replaces the instance outright.
        ''' </summary>
        Private _imageList As New Windows.Forms.ImageList
        Public Sub New()
            MyBase.New()
            Me.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
            Me.DrawMode = Windows.Forms.DrawMode.OwnerDrawFixed
        End Sub
        Public Property ImageList() As Windows.Forms.ImageList
            Get
                Return Me._imageList
            End Get
            Set(ByVal value As Windows.Forms.ImageList)
                Me._imageList = value
            End Set
        End Property

        Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
            e.DrawBackground()
            e.DrawFocusRectangle()
            Dim lstVCBItem As ComboBoxImageItem = New ComboBoxImageItem()
            Dim sizImageSize As Size = New Size()
            sizImageSize = Me._imageList.ImageSize
            Dim rectBounds As Rectangle = New Rectangle()
            rectBounds = e.Bounds
            ' Index is -1 when there is no entry to draw, and then only the background and focus
            ' rectangle are painted.
            If e.Index <> -1 Then
                Using brsText As New SolidBrush(e.ForeColor)
                    Try
                        ' CType throws when the entry is not a ComboBoxImageItem, which sends
                        ' drawing to the Catch branch and its ToString fallback.
                        lstVCBItem = CType(Me.Items(e.Index), ComboBoxImageItem)
                        ' Items built with the text-only constructors keep ImageIndex 0 and so
                        ' draw the first image; only -1 gives text alone at the left edge.
                        If lstVCBItem.ImageIndex <> -1 Then
                            Me.ImageList.Draw(e.Graphics, rectBounds.Left, rectBounds.Top, lstVCBItem.ImageIndex)
                            ' The text is offset by the list's ImageSize width, not the drawn
                            ' image's own width: with 16x16 images it starts 16 pixels right of
                            ' the edge.
                            e.Graphics.DrawString(lstVCBItem.Text, e.Font, brsText, rectBounds.Left + sizImageSize.Width, rectBounds.Top)
                        Else
                            e.Graphics.DrawString(lstVCBItem.Text, e.Font, brsText, rectBounds.Left, rectBounds.Top)
                        End If
                    Catch ex As Exception
                        If e.Index <> -1 Then
                            e.Graphics.DrawString(Me.Items(e.Index).ToString, e.Font, brsText, rectBounds.Left, rectBounds.Top)
                        Else
                            e.Graphics.DrawString(Me.Text, e.Font, brsText, rectBounds.Left, rectBounds.Top)
                        End If
                    End Try
                End Using
            End If
            MyBase.OnDrawItem(e)
        End Sub


    End Class

    Public Class ComboBoxImageItem

        Private _text As String = ""
        Private _imageIndex As Integer
        Private _toolTipText As String
        Private _tag As Object
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal text As String)
            Me._text = text
        End Sub

        Public Sub New(ByVal text As String, ByVal imageIndex As Integer, ByVal toolTipText As String)
            MyBase.New()
            Me._text = text
            Me._imageIndex = imageIndex
            Me._toolTipText = toolTipText
        End Sub

        Public Property Tag() As Object
            Get
                Return Me._tag
            End Get
            Set(ByVal value As Object)
                Me._tag = value
            End Set
        End Property
        Public Property Text() As String
            Get
                Return Me._text
            End Get
            Set(ByVal value As String)
                Me._text = value
            End Set
        End Property

        Public Property ToolTipText() As String
            Get
                Return Me._toolTipText
            End Get
            Set(ByVal value As String)
                Me._toolTipText = value
            End Set
        End Property

        Public Property ImageIndex() As Integer
            Get
                Return Me._imageIndex
            End Get
            Set(ByVal value As Integer)
                Me._imageIndex = value
            End Set
        End Property

        ''' <summary>
        ''' Returning Text lets the base control and the draw fallback show the item's text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class


End Namespace
