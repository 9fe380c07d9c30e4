' Holds a column list, sort column and sort order loaded through three provider delegates, and
' tracks whether they have been changed since the last load. Refresh pulls fresh values from the
' providers and marks the object clean. The sort setters and dirty notifications from the column
' collection mark it dirty. Listeners learn of each change through DirtyStateChanged.
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Interfaces
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Validate
Namespace Settings
Partial Public Class ColumnSettings
    Partial Public Class ColumnDefaults
        Implements IColumnable, IDirty

        Private WithEvents _columns As IEntityCollection(Of EntityColumn)
        Private _sortColumn As EntityColumns
        Private _sortOrder As System.ComponentModel.ListSortDirection
        Private _dirtyState As Boolean
        Private myColumnsProvider As Func(Of IEntityCollection(Of EntityColumn))
        Private mySortColumnProvider As Func(Of EntityColumns)
        Private mySortOrderProvider As Func(Of System.ComponentModel.ListSortDirection)

        ''' <summary>
        ''' The constructor calls Refresh, so all three providers are invoked straight away and must
        ''' be able to return values when the object is built.
        ''' </summary>
        Sub New(columnsProvider As Func(Of IEntityCollection(Of EntityColumn)), sortColumnProvider As Func(Of EntityColumns), sortOrderProvider As Func(Of System.ComponentModel.ListSortDirection))
            myColumnsProvider = columnsProvider
            mySortColumnProvider = sortColumnProvider
            mySortOrderProvider = sortOrderProvider
            Refresh()
        End Sub

#Region " IColumnable "

        Public ReadOnly Property Columns As IEntityCollection(Of EntityColumn) Implements IColumnable.Columns
            Get
                Return _columns
            End Get
        End Property

        Public Property SortColumn As EntityColumns Implements IColumnable.SortColumn
            Get
                Return _sortColumn
            End Get
            Set(value As EntityColumns)
                ' Every assignment marks the object dirty, even when the new value equals the
                ' current one.
                _sortColumn = value
                MarkDirty()
            End Set
        End Property

        Public Property SortOrder As System.ComponentModel.ListSortDirection Implements IColumnable.SortOrder
            Get
                Return _sortOrder
            End Get
            Set(value As System.ComponentModel.ListSortDirection)
                _sortOrder = value
                MarkDirty()
            End Set
        End Property

        Public Sub Refresh()
            ' Because _columns is declared WithEvents, assigning a new collection moves the
            ' DirtyStateChanged handler to it, and the previous collection no longer affects this
            ' object.
            _columns = myColumnsProvider.Invoke
            _sortColumn = mySortColumnProvider.Invoke
            _sortOrder = mySortOrderProvider.Invoke
            ' MarkClean runs after all three values are loaded, so its listeners see the refreshed
            ' state.
            MarkClean()
        End Sub

#End Region

#Region " IDirty "

        Public Event DirtyStateChanged As IDirty.DirtyStateChangedEventHandler Implements IDirty.DirtyStateChanged
        Friend Property DirtyState As Boolean Implements IDirty.DirtyState
            Get
                Return _dirtyState
            End Get
            Set(value As Boolean)
                ' Unlike MarkClean and MarkDirty, which raise the event on every call, this setter
                ' raises it only when the value actually changes.
                If value = _dirtyState Then Exit Property
                _dirtyState = value
                OnDirtyStateChanged()
            End Set
        End Property
        Public Function IsDirty() As Boolean Implements IDirty.IsDirty
            Return _dirtyState
        End Function

        Public Sub MarkClean() Implements IDirty.MarkClean
            _dirtyState = False
            OnDirtyStateChanged()
        End Sub

        Public Sub MarkDirty() Implements IDirty.MarkDirty
            _dirtyState = True
            OnDirtyStateChanged()
        End Sub

        Public Sub OnDirtyStateChanged() Implements IDirty.OnDirtyStateChanged
            RaiseEvent DirtyStateChanged(Me, New EventArgs())
        End Sub

        Private Sub _columns_DirtyStateChanged(sender As Object, e As EventArgs) Handles _columns.DirtyStateChanged
            ' Only a dirty collection is passed on. A collection turning clean leaves this object
            ' dirty until Refresh or MarkClean is called.
            If _columns.IsDirty Then MarkDirty()
        End Sub

#End Region

    End Class

End Class
End Namespace
