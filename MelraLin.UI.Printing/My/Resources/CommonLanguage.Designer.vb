Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the printing host's texts and images.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module CommonLanguage

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Printing.CommonLanguage", GetType(CommonLanguage).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property MessageBoxMessage() As String
            Get
                Return ResourceManager.GetString("MessageBoxMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SelectionEmpty() As String
            Get
                Return ResourceManager.GetString("SelectionEmpty", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PrintBrowserTitle() As String
            Get
                Return ResourceManager.GetString("PrintBrowserTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PrintButton() As String
            Get
                Return ResourceManager.GetString("PrintButton", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PrintMore() As String
            Get
                Return ResourceManager.GetString("PrintMore", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property printer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("printer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
