' Entities that hold several addresses, with one marked as the default.
Imports MelraLin.Domain.Entities

Namespace Interfaces
Public Interface IAddressable

    Property DefaultAddress As Address
    ReadOnly Property Addresses As IEntityCollection(Of Address)

End Interface
End Namespace
