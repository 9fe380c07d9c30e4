' Describes print plugins by display metadata; the generic form adds a Print method taking a
' sequence of one entity type.
Imports MelraLin.Domain.Entities
Namespace Interfaces

Public Interface IPrint
    ReadOnly Property Name As String
    ReadOnly Property Description As String
    ReadOnly Property Category As String
    ReadOnly Property Image As Drawing.Image
    ReadOnly Property ShowInDropDown As Boolean
End Interface

Public Interface IPrintEntities(Of T As EntityBase)
    Inherits IPrint

    Sub Print(ByVal ents As IEnumerable(Of T))
End Interface
End Namespace
