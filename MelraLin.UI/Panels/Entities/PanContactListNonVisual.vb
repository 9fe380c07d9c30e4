' Binds PanEntityList to the Contact entity type, adding no members or overrides.
Imports MelraLin.Domain.Entities

Namespace Panels.Entities
Public Class PanContactListNonVisual
    Inherits PanEntityList(Of MelraLin.Domain.Entities.Contact)

End Class

End Namespace
