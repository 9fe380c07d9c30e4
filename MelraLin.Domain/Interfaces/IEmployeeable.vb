' Entities that own a collection of Employee entities.
Imports MelraLin.Domain.Entities

Namespace Interfaces
Public Interface IEmployeeable
    ReadOnly Property Employees As IEntityCollection(Of Employee)
End Interface
End Namespace
