' Entities that hold several email entries, with one chosen as the default.
Imports MelraLin.Domain.Entities

Namespace Interfaces
Public Interface IEmailable

    Property DefaultEmail As Email
    ReadOnly Property Emails As IEntityCollection(Of Email)

End Interface
End Namespace
