Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource module, for looking up localized strings and images.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module BitmapRecourse

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Import.SytaDor.BitmapRecourse", GetType(BitmapRecourse).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property book_red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("book_red", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
