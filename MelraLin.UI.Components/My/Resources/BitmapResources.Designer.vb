' Strongly-typed access to BitmapResources.resx (blank 16x16 placeholder images).
Namespace My.Resources

    Friend Module BitmapResources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Components.BitmapResources", GetType(BitmapResources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property building() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("building"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property building_go() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("building_go"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chart_pie() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("chart_pie"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property comment() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("comment"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("email"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email_default() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("email_default"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email_go() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("email_go"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property female() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("female"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property group() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("group"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property house() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("house"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property link() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("link"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property male() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("male"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property map() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("map"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property map_error() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("map_error"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property note() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("note"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pencil() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pencil"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property picture() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("picture"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property script_code_red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("script_code_red"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property star() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("star"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tag_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tag_blue"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property textfield() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("textfield"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user_go() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user_go"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user_green() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user_green"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user_orange() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user_orange"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user_suit_black() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user_suit_black"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
