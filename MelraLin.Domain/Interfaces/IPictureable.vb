' Entities that carry a single Picture that can be read and replaced.
Imports MelraLin.Domain.Entities

Namespace Interfaces
Public Interface IPictureable

    Property Picture() As Picture

End Interface
End Namespace
