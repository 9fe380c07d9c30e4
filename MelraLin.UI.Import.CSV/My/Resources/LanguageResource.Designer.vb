Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource module, for looking up localized strings and images.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module LanguageResource

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Import.CSV.LanguageResource", GetType(LanguageResource).Assembly)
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

        Friend ReadOnly Property CsvImportTagName() As String
            Get
                Return ResourceManager.GetString("CsvImportTagName", resourceCulture)
            End Get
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

        Friend ReadOnly Property ImportLoggingCellNotValid() As String
            Get
                Return ResourceManager.GetString("ImportLoggingCellNotValid", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportLoggingCsvLineMalformed() As String
            Get
                Return ResourceManager.GetString("ImportLoggingCsvLineMalformed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportLoggingCsvReadingFinished() As String
            Get
                Return ResourceManager.GetString("ImportLoggingCsvReadingFinished", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportLoggingCsvReadingStarted() As String
            Get
                Return ResourceManager.GetString("ImportLoggingCsvReadingStarted", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportLoggingStartValidation() As String
            Get
                Return ResourceManager.GetString("ImportLoggingStartValidation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportMessageNoColumnsCoupled() As String
            Get
                Return ResourceManager.GetString("ImportMessageNoColumnsCoupled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportMessageNoRowsFound() As String
            Get
                Return ResourceManager.GetString("ImportMessageNoRowsFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportMessageTooMuchColumns() As String
            Get
                Return ResourceManager.GetString("ImportMessageTooMuchColumns", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportOpenCsvFileDescription() As String
            Get
                Return ResourceManager.GetString("ImportOpenCsvFileDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportOpenCsvFileTitle() As String
            Get
                Return ResourceManager.GetString("ImportOpenCsvFileTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportTitle() As String
            Get
                Return ResourceManager.GetString("ImportTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportingCsvProgressDescription() As String
            Get
                Return ResourceManager.GetString("ImportingCsvProgressDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ImportingCsvProgressTitle() As String
            Get
                Return ResourceManager.GetString("ImportingCsvProgressTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageBoxMessage() As String
            Get
                Return ResourceManager.GetString("MessageBoxMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SettingsDefault() As String
            Get
                Return ResourceManager.GetString("SettingsDefault", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
