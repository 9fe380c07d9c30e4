' Entities that hold several jobs, with one marked as the default.
Imports MelraLin.Domain.Entities

Namespace Interfaces
Public Interface IJobable

    Property DefaultJob As Job
    ReadOnly Property Jobs As IEntityCollection(Of Job)

End Interface
End Namespace
