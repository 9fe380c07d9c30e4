Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the migration wizard's texts.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module CommonLanguage

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Migration.Forms.Wizards.CommonLanguage", GetType(CommonLanguage).Assembly)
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

        Friend ReadOnly Property BrowseBackupPath() As String
            Get
                Return ResourceManager.GetString("BrowseBackupPath", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageBoxError() As String
            Get
                Return ResourceManager.GetString("MessageBoxError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WizardButtonMigrate() As String
            Get
                Return ResourceManager.GetString("WizardButtonMigrate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WizardButtonNext() As String
            Get
                Return ResourceManager.GetString("WizardButtonNext", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WizardInvalidBackupLocation() As String
            Get
                Return ResourceManager.GetString("WizardInvalidBackupLocation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WizardSummary() As String
            Get
                Return ResourceManager.GetString("WizardSummary", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
