' Entities that carry a collection of Tag entities.
Imports MelraLin.Domain.Entities

Namespace Interfaces
Public Interface ITagable

    ReadOnly Property Tags As IEntityCollection(Of Tag)

End Interface
End Namespace
