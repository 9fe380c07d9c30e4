Namespace My.Resources

    '''<summary>
    '''  Localized names of entity fields (EntityLanguage.resx); EntityHelper looks them up by key.
    '''</summary>
    Friend Class EntityLanguage

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Sub New()
        End Sub

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("MelraLin.UI.Common.EntityLanguage", GetType(EntityLanguage).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

    End Class
End Namespace
