' Entities that expose a configurable list of columns, along with the column and direction used
' for sorting.
Imports System.ComponentModel
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Query

Namespace Interfaces
Public Interface IColumnable

    ReadOnly Property Columns As IEntityCollection(Of EntityColumn)
    Property SortOrder As ListSortDirection
    Property SortColumn As EntityColumns

End Interface
End Namespace
