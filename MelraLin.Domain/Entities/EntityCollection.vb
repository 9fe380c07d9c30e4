Imports System.Collections.ObjectModel
Imports MelraLin.Domain.Validate

Namespace Entities

    ''' <summary>
    ''' The collection every entity relation and every DAL fill uses. It keeps the saved items that
    ''' are removed, becomes dirty on add, remove and move and when an item turns dirty, and raises
    ''' CollectionChanged unless SuspendEvents is set.
    ''' </summary>
    <Serializable()>
    Public Class EntityCollection(Of T As EntityBase)
        Inherits Collection(Of T)
        Implements IEntityCollection(Of T)

        ''' <summary>
        ''' Holds items that were removed while not IsNew. Inserting such an item again takes it
        ''' back out, and MarkClean empties the list.
        ''' </summary>
        Private _removedItems As New List(Of T)
        Private _dirtyState As Boolean

        ''' <summary>
        ''' Marked NonSerialized, so subscribers are not serialized with the collection. A
        ''' deserialized collection has no handlers until they are added again.
        ''' </summary>
        <NonSerialized()> Private _collectionChanged As IEntityCollection(Of T).CollectionChangedEventHandler
        <NonSerialized()> Private _dirtyStateChanged As IDirty.DirtyStateChangedEventHandler

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal items As IEnumerable(Of T))
            MyBase.New()
            AddRange(items)
        End Sub

        ''' <summary>
        ''' A custom event is needed so its backing delegate can be the NonSerialized field above.
        ''' RaiseEvent skips the call when no handler is attached.
        ''' </summary>
        Public Custom Event CollectionChanged As IEntityCollection(Of T).CollectionChangedEventHandler Implements IEntityCollection(Of T).CollectionChanged
            AddHandler(ByVal value As IEntityCollection(Of T).CollectionChangedEventHandler)
                _collectionChanged = CType([Delegate].Combine(_collectionChanged, value), IEntityCollection(Of T).CollectionChangedEventHandler)
            End AddHandler
            RemoveHandler(ByVal value As IEntityCollection(Of T).CollectionChangedEventHandler)
                _collectionChanged = CType([Delegate].Remove(_collectionChanged, value), IEntityCollection(Of T).CollectionChangedEventHandler)
            End RemoveHandler
            RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
                If _collectionChanged IsNot Nothing Then _collectionChanged.Invoke(sender, e)
            End RaiseEvent
        End Event

        Public Custom Event DirtyStateChanged As IDirty.DirtyStateChangedEventHandler Implements IDirty.DirtyStateChanged
            AddHandler(ByVal value As IDirty.DirtyStateChangedEventHandler)
                _dirtyStateChanged = CType([Delegate].Combine(_dirtyStateChanged, value), IDirty.DirtyStateChangedEventHandler)
            End AddHandler
            RemoveHandler(ByVal value As IDirty.DirtyStateChangedEventHandler)
                _dirtyStateChanged = CType([Delegate].Remove(_dirtyStateChanged, value), IDirty.DirtyStateChangedEventHandler)
            End RemoveHandler
            RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
                If _dirtyStateChanged IsNot Nothing Then _dirtyStateChanged.Invoke(sender, e)
            End RaiseEvent
        End Event

        ''' <summary>
        ''' Setting this stops both CollectionChanged and DirtyStateChanged. The collection still
        ''' records that it is dirty, because MarkDirty sets the field before asking to notify.
        ''' </summary>
        Public Property SuspendEvents As Boolean Implements IEntityCollection(Of T).SuspendEvents

        ''' <summary>
        ''' Assigning through this goes to MyBase.Item, which calls the SetItem override below.
        ''' Handlers are moved and Changed still runs.
        ''' </summary>
        Default Public Shadows Property Item(ByVal index As Integer) As T Implements IEntityCollection(Of T).Item
            Get
                Return MyBase.Item(index)
            End Get
            Set(ByVal value As T)
                MyBase.Item(index) = value
            End Set
        End Property

        Public ReadOnly Property RemovedItems As ICollection(Of T) Implements IEntityCollection(Of T).RemovedItems
            Get
                Return _removedItems
            End Get
        End Property

        ''' <summary>
        ''' ToList takes a snapshot first, so passing this collection or a changing source is
        ''' allowed. Each item goes through Add separately, so three items raise CollectionChanged
        ''' three times.
        ''' </summary>
        Public Sub AddRange(ByVal items As IEnumerable(Of T)) Implements IEntityCollection(Of T).AddRange
            For Each ent In items.ToList
                Add(ent)
            Next
        End Sub

        ''' <summary>
        ''' Items not found by Remove are skipped without error. The snapshot lets the caller pass
        ''' this collection itself.
        ''' </summary>
        Public Sub RemoveRange(ByVal items As IEnumerable(Of T)) Implements IEntityCollection(Of T).RemoveRange
            For Each ent In items.ToList
                Remove(ent)
            Next
        End Sub

        Public Shadows Function IndexOf(ByVal item As T) As Integer Implements IEntityCollection(Of T).IndexOf
            Return MyBase.IndexOf(item)
        End Function

        ''' <summary>
        ''' The base methods are used, so the item is not treated as removed and its handler stays
        ''' attached. newIndex counts after the removal, so A,B,C with Move(0,2) gives B,C,A.
        ''' </summary>
        Public Sub Move(ByVal oldIndex As Integer, ByVal newIndex As Integer) Implements IEntityCollection(Of T).Move
            Dim item As T = MyBase.Item(oldIndex)
            MyBase.RemoveItem(oldIndex)
            MyBase.InsertItem(newIndex, item)
            Changed()
        End Sub

        ''' <summary>
        ''' Removing the item from _removedItems means a saved item that was removed and added back
        ''' is no longer reported as removed.
        ''' </summary>
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            If item IsNot Nothing Then
                _removedItems.Remove(item)
                AddHandler item.DirtyStateChanged, AddressOf Item_DirtyStateChanged
            End If
            Changed()
        End Sub

        ''' <summary>
        ''' The old item's handler is detached, but the old item is not added to RemovedItems.
        ''' </summary>
        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            Dim old As T = MyBase.Item(index)
            If old IsNot Nothing Then RemoveHandler old.DirtyStateChanged, AddressOf Item_DirtyStateChanged
            MyBase.SetItem(index, item)
            If item IsNot Nothing Then AddHandler item.DirtyStateChanged, AddressOf Item_DirtyStateChanged
            Changed()
        End Sub

        ''' <summary>
        ''' The item is read before the base removal, because the index no longer points at it
        ''' afterwards.
        ''' </summary>
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim item As T = MyBase.Item(index)
            MyBase.RemoveItem(index)
            Forget(item)
            Changed()
        End Sub

        ''' <summary>
        ''' A snapshot is taken before clearing, so every saved item reaches RemovedItems. A whole
        ''' clear raises Changed once.
        ''' </summary>
        Protected Overrides Sub ClearItems()
            For Each ent In Me.ToList
                Forget(ent)
            Next
            MyBase.ClearItems()
            Changed()
        End Sub

        ''' <summary>
        ''' New items are dropped without tracking. The Contains check keeps an item from being
        ''' listed twice.
        ''' </summary>
        Private Sub Forget(ByVal item As T)
            If item Is Nothing Then Exit Sub
            RemoveHandler item.DirtyStateChanged, AddressOf Item_DirtyStateChanged
            If Not item.IsNew AndAlso Not _removedItems.Contains(item) Then _removedItems.Add(item)
        End Sub

        Private Sub Changed()
            ' Signals every change, not only the first: the owner marks itself dirty on each one.
            MarkDirty()
            If Not SuspendEvents Then RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Only an item turning dirty is passed on; an item becoming clean never clears the
        ''' collection. Going through DirtyState raises the event only on a real change.
        ''' </summary>
        Private Sub Item_DirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs)
            If CType(sender, EntityBase).IsDirty Then DirtyState = True
        End Sub

#Region "IDirty"

        Friend Property DirtyState As Boolean Implements IDirty.DirtyState
            Get
                Return _dirtyState
            End Get
            Set(ByVal value As Boolean)
                ' Assigning the current value does nothing, unlike MarkDirty, which notifies on
                ' every call.
                If value = _dirtyState Then Exit Property
                _dirtyState = value
                OnDirtyStateChanged()
            End Set
        End Property

        Public Function IsDirty() As Boolean Implements IDirty.IsDirty
            Return _dirtyState
        End Function

        ''' <summary>
        ''' Marks the collection clean and forgets the removed items; the items keep their own state.
        ''' </summary>
        Public Sub MarkClean() Implements IDirty.MarkClean
            ' After this call RemovedItems is empty, so removals the caller has not yet handled
            ' are no longer reported.
            _removedItems.Clear()
            _dirtyState = False
            OnDirtyStateChanged()
        End Sub

        Public Sub MarkDirty() Implements IDirty.MarkDirty
            _dirtyState = True
            OnDirtyStateChanged()
        End Sub

        ''' <summary>
        ''' Both dirty notifications pass through here, so SuspendEvents silences them all.
        ''' </summary>
        Public Sub OnDirtyStateChanged() Implements IDirty.OnDirtyStateChanged
            If Not SuspendEvents Then RaiseEvent DirtyStateChanged(Me, EventArgs.Empty)
        End Sub

#End Region

    End Class

End Namespace
