Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource module, for looking up localized strings and images.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module LanguageRecourse

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Import.Outlook.Forms.LanguageRecourse", GetType(LanguageRecourse).Assembly)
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

        Friend ReadOnly Property ImportCategory() As String
            Get
                Return ResourceManager.GetString("ImportCategory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportDescription() As String
            Get
                Return ResourceManager.GetString("ImportDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportJobDefaultTitle() As String
            Get
                Return ResourceManager.GetString("ImportJobDefaultTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportTitle() As String
            Get
                Return ResourceManager.GetString("ImportTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportingOutllokProgressDescription() As String
            Get
                Return ResourceManager.GetString("ImportingOutllokProgressDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportingOutllokProgressTitle() As String
            Get
                Return ResourceManager.GetString("ImportingOutllokProgressTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReadingOutlookProgressDescription() As String
            Get
                Return ResourceManager.GetString("ReadingOutlookProgressDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReadingOutlookProgressTitle() As String
            Get
                Return ResourceManager.GetString("ReadingOutlookProgressTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReadingOutlookTagName() As String
            Get
                Return ResourceManager.GetString("ReadingOutlookTagName", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
