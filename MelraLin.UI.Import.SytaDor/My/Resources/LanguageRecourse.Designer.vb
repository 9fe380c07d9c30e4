Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class LanguageRecourse

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MelraLin.UI.Import.SytaDor.LanguageRecourse", GetType(LanguageRecourse).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property CancelButtonClose() As String
            Get
                Return ResourceManager.GetString("CancelButtonClose", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportAddressbookVersion() As String
            Get
                Return ResourceManager.GetString("ImportAddressbookVersion", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportCancelConfirmation() As String
            Get
                Return ResourceManager.GetString("ImportCancelConfirmation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportCancelledMessage() As String
            Get
                Return ResourceManager.GetString("ImportCancelledMessage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportCategory() As String
            Get
                Return ResourceManager.GetString("ImportCategory", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportCompleteMessage() As String
            Get
                Return ResourceManager.GetString("ImportCompleteMessage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportCopyAddressbookFailed() As String
            Get
                Return ResourceManager.GetString("ImportCopyAddressbookFailed", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportDescription() As String
            Get
                Return ResourceManager.GetString("ImportDescription", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportJobDefaultTitle() As String
            Get
                Return ResourceManager.GetString("ImportJobDefaultTitle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportOpenAddressbookDescription() As String
            Get
                Return ResourceManager.GetString("ImportOpenAddressbookDescription", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportOpenAddressbookFailed() As String
            Get
                Return ResourceManager.GetString("ImportOpenAddressbookFailed", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportOpenAddressbookTitle() As String
            Get
                Return ResourceManager.GetString("ImportOpenAddressbookTitle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ImportTitle() As String
            Get
                Return ResourceManager.GetString("ImportTitle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MessageboxError() As String
            Get
                Return ResourceManager.GetString("MessageboxError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MessageboxInformation() As String
            Get
                Return ResourceManager.GetString("MessageboxInformation", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MessageboxWarning() As String
            Get
                Return ResourceManager.GetString("MessageboxWarning", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
