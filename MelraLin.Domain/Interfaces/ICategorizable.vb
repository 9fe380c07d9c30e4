' Entities that carry a collection of Category entities.
Imports MelraLin.Domain.Entities

Namespace Interfaces
Public Interface ICategorizable

    ReadOnly Property Categories As IEntityCollection(Of Category)

End Interface
End Namespace
