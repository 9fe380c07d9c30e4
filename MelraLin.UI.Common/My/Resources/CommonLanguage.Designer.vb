' Strongly-typed access to CommonLanguage.resx (English texts, used in every culture).
Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource module, for looking up localized strings.
    '''</summary>
    Friend Module CommonLanguage

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Common.CommonLanguage", GetType(CommonLanguage).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Information() As String
            Get
                Return ResourceManager.GetString("Information")
            End Get
        End Property

        Friend ReadOnly Property MailError() As String
            Get
                Return ResourceManager.GetString("MailError")
            End Get
        End Property

        Friend ReadOnly Property MailVisit() As String
            Get
                Return ResourceManager.GetString("MailVisit")
            End Get
        End Property

        Friend ReadOnly Property MessageBoxError() As String
            Get
                Return ResourceManager.GetString("MessageBoxError")
            End Get
        End Property

        Friend ReadOnly Property MessageBoxMessage() As String
            Get
                Return ResourceManager.GetString("MessageBoxMessage")
            End Get
        End Property

        Friend ReadOnly Property MessageboxClipboardDescription() As String
            Get
                Return ResourceManager.GetString("MessageboxClipboardDescription")
            End Get
        End Property

        Friend ReadOnly Property ErrorMessage() As String
            Get
                Return ResourceManager.GetString("ErrorMessage")
            End Get
        End Property

        Friend ReadOnly Property NoPrintersFound() As String
            Get
                Return ResourceManager.GetString("NoPrintersFound")
            End Get
        End Property

        Friend ReadOnly Property Picture() As String
            Get
                Return ResourceManager.GetString("Picture")
            End Get
        End Property

        Friend ReadOnly Property PictureFileSizeToLarge() As String
            Get
                Return ResourceManager.GetString("PictureFileSizeToLarge")
            End Get
        End Property

        Friend ReadOnly Property PictureIsBMP() As String
            Get
                Return ResourceManager.GetString("PictureIsBMP")
            End Get
        End Property

        Friend ReadOnly Property PictureSearch() As String
            Get
                Return ResourceManager.GetString("PictureSearch")
            End Get
        End Property

        Friend ReadOnly Property SaveUnsavedData() As String
            Get
                Return ResourceManager.GetString("SaveUnsavedData")
            End Get
        End Property

        Friend ReadOnly Property ShortcutAddressbook() As String
            Get
                Return ResourceManager.GetString("ShortcutAddressbook")
            End Get
        End Property

        Friend ReadOnly Property ShortcutError() As String
            Get
                Return ResourceManager.GetString("ShortcutError")
            End Get
        End Property

        Friend ReadOnly Property ShortcutSuccess() As String
            Get
                Return ResourceManager.GetString("ShortcutSuccess")
            End Get
        End Property

        Friend ReadOnly Property UrlError() As String
            Get
                Return ResourceManager.GetString("UrlError")
            End Get
        End Property

        Friend ReadOnly Property UrlVisit() As String
            Get
                Return ResourceManager.GetString("UrlVisit")
            End Get
        End Property

        Friend ReadOnly Property Warning() As String
            Get
                Return ResourceManager.GetString("Warning")
            End Get
        End Property

    End Module
End Namespace
