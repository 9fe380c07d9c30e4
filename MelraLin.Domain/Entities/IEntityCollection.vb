' Contract for an indexable, reorderable collection of entities that raises CollectionChanged and
' carries dirty tracking through IDirty. It also exposes the items removed from it and a
' SuspendEvents flag, and adds range add and remove operations.
Imports System.ComponentModel

Namespace Entities
Public Interface IEntityCollection(Of T As EntityBase)
    Inherits ICollection(Of T), MelraLin.Domain.Validate.IDirty
    Event CollectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Sub AddRange(ByVal items As IEnumerable(Of T))
    Sub RemoveRange(ByVal items As IEnumerable(Of T))
    Function IndexOf(ByVal item As T) As Integer
    Sub Move(ByVal oldIndex As Integer, ByVal newIndex As Integer)
    ReadOnly Property RemovedItems As ICollection(Of T)
    Default Property Item(ByVal index As Integer) As T
    Property SuspendEvents As Boolean

End Interface
End Namespace
