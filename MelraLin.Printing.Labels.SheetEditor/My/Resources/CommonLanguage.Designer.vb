' Strongly-typed access to CommonLanguage.resx (English texts). The Loc* attributes read the
' Property_*, Category* and Description* keys of the same file by name.
Namespace My.Resources

    Friend Module CommonLanguage

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.Printing.Labels.SheetEditor.CommonLanguage", GetType(CommonLanguage).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property OpenXmlFileTitle() As String
            Get
                Return ResourceManager.GetString("OpenXmlFileTitle")
            End Get
        End Property

        Friend ReadOnly Property SaveXmlFileTitle() As String
            Get
                Return ResourceManager.GetString("SaveXmlFileTitle")
            End Get
        End Property

    End Module
End Namespace
