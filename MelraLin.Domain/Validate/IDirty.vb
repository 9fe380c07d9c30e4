Namespace Validate
''' <summary>
''' IEntityCollection inherits this as well, so a whole collection can be marked clean or dirty like
''' a single entity.
''' </summary>
Public Interface IDirty

    Event DirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Property DirtyState As Boolean

    ''' <summary>
    ''' Calls when a change has been made. Fires the DirtyStateChanged event if the dirty state changes.
    ''' </summary>
    Sub OnDirtyStateChanged()

    ''' <summary>
    ''' Checks whether the object is dirty.
    ''' </summary>
    ''' <returns>true if dirty; otherwise false</returns>
    Function IsDirty() As Boolean

    ''' <summary>
    ''' Marks clean.
    ''' </summary>
    Sub MarkClean()

    ''' <summary>
    ''' Marks dirty.
    ''' </summary>
    Sub MarkDirty()

End Interface
End Namespace
