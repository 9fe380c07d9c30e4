' Contract for entity list panels: selecting rows, loading entities and columns, printing,
' exporting and exposing the underlying XPTable table.
Imports XPTable.Models


Namespace Panels.Entities
    Public Interface IEntityList

        Sub SelectAll()
        Sub ReverseSelection()
        Sub LoadEntities()
        Sub LoadColumns()
        Sub Print()
        Sub Export()
        ReadOnly Property EntityList As Table

    End Interface
End Namespace
