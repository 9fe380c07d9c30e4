' Strongly-typed access to CommonLanguage.resx (English texts).
Namespace My.Resources

    Friend Module CommonLanguage

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Components.CommonLanguage", GetType(CommonLanguage).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ButtonCancel() As String
            Get
                Return ResourceManager.GetString("ButtonCancel")
            End Get
        End Property

        Friend ReadOnly Property ButtonOK() As String
            Get
                Return ResourceManager.GetString("ButtonOK")
            End Get
        End Property

        Friend ReadOnly Property CapsLock() As String
            Get
                Return ResourceManager.GetString("CapsLock")
            End Get
        End Property

        Friend ReadOnly Property Categories() As String
            Get
                Return ResourceManager.GetString("Categories")
            End Get
        End Property

        Friend ReadOnly Property CategoriesContextMenuNoItems() As String
            Get
                Return ResourceManager.GetString("CategoriesContextMenuNoItems")
            End Get
        End Property

        Friend ReadOnly Property DeleteCategoryMarking() As String
            Get
                Return ResourceManager.GetString("DeleteCategoryMarking")
            End Get
        End Property

        Friend ReadOnly Property EditCategories() As String
            Get
                Return ResourceManager.GetString("EditCategories")
            End Get
        End Property

        Friend ReadOnly Property Email() As String
            Get
                Return ResourceManager.GetString("Email")
            End Get
        End Property

        Friend ReadOnly Property EmailsNoAvailable() As String
            Get
                Return ResourceManager.GetString("EmailsNoAvailable")
            End Get
        End Property

        Friend ReadOnly Property Localize() As String
            Get
                Return ResourceManager.GetString("Localize")
            End Get
        End Property

        Friend ReadOnly Property MapsNoAvailable() As String
            Get
                Return ResourceManager.GetString("MapsNoAvailable")
            End Get
        End Property

        Friend ReadOnly Property MapsNotEnoughtDataWarning() As String
            Get
                Return ResourceManager.GetString("MapsNotEnoughtDataWarning")
            End Get
        End Property

        Friend ReadOnly Property MessageBoxInformation() As String
            Get
                Return ResourceManager.GetString("MessageBoxInformation")
            End Get
        End Property

        Friend ReadOnly Property Picture() As String
            Get
                Return ResourceManager.GetString("Picture")
            End Get
        End Property

        Friend ReadOnly Property Properties() As String
            Get
                Return ResourceManager.GetString("Properties")
            End Get
        End Property

        Friend ReadOnly Property Search() As String
            Get
                Return ResourceManager.GetString("Search")
            End Get
        End Property

        Friend ReadOnly Property TabPageEditButton() As String
            Get
                Return ResourceManager.GetString("TabPageEditButton")
            End Get
        End Property
    End Module
End Namespace
