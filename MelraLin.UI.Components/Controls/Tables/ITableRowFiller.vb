' Declares how one cell of an XPTable Row is filled from an entity, chosen by column key.
Imports MelraLin.Domain.Enums
Imports XPTable.Models
Namespace Controls.Tables
Public Interface ITableRowFiller(Of T)
    Sub LoadCell(ByVal ent As T, ByRef entRow As Row, ByVal clnKey As EntityColumns)
End Interface
End Namespace
