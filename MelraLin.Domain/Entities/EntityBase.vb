Imports System.ComponentModel
Imports MelraLin.Domain.Validate

Namespace Entities

    ''' <summary>
    ''' Base for persisted entities. Identity comes from Id, and it adds dirty tracking and property
    ''' change notification.
    ''' </summary>
    <Serializable()>
    Public MustInherit Class EntityBase : Implements IDirty, INotifyPropertyChanged, IEquatable(Of EntityBase)

        ''' <summary>
        ''' Friend fields can be written from anywhere in this assembly; EntityColumn assigns _id
        ''' directly from its field.
        ''' </summary>
        Friend _id As Integer
        Friend _created As DateTime
        Friend _modified As DateTime
        Friend _saving As Boolean

#Region "IEntity"

        Public ReadOnly Property Created() As DateTime
            Get
                Return _created
            End Get
        End Property

        Public ReadOnly Property Id() As Integer
            Get
                Return _id
            End Get
        End Property

        Public ReadOnly Property Modified() As DateTime
            Get
                Return _modified
            End Get
        End Property

        Public ReadOnly Property IsNew() As Boolean
            Get
                ' Nothing for an Integer is 0, so an Id of 0 always means the entity is new.
                Return _id = Nothing
            End Get
        End Property

        Public Event EntityMarkedNew(ByVal sender As Object, ByVal e As System.EventArgs)

        Public Function IsNewOrDirty() As Boolean
            Return IsNew Or IsDirty()
        End Function

        Public Sub MarkNew()
            ' After this the hash code switches from Id-based to reference-based, so do not call
            ' it while the entity sits in a hash-based collection.
            _id = Nothing
            RaiseEvent EntityMarkedNew(Me, New EventArgs)
        End Sub

#End Region

#Region "IDirty"

        Private _dirtyState As Boolean
        Public Event DirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Implements IDirty.DirtyStateChanged

        '  Set DirtyState
        '  When DirtyState is set a event is fired to notify
        '  the caller of that object the dirty state has changed
        Friend Property DirtyState() As Boolean Implements IDirty.DirtyState
            Get
                Return _dirtyState
            End Get
            Set(ByVal Value As Boolean)
                ' Raises DirtyStateChanged only when the value actually flips, so repeated edits
                ' notify once.
                If Value <> _dirtyState Then
                    _dirtyState = Value
                    OnDirtyStateChanged()
                End If
            End Set
        End Property

        '  Is Dirty
        '  Dirty represents a state when the attribute values of the 
        '  object have changed and need to be persisted or whether
        '  the object state is clean and does not need a save or persist
        '  operation performed on it
        Public Function IsDirty() As Boolean Implements IDirty.IsDirty
            Return _dirtyState
        End Function

        '  Mark Clean
        '  Sets the dirty state to false to indicate that no 
        '  changes have been made to the object
        Public Sub MarkClean() Implements IDirty.MarkClean
            ' Unlike the DirtyState setter, this raises the event even when the entity was already
            ' clean.
            _dirtyState = False
            OnDirtyStateChanged()
        End Sub

        '  Mark Dirty
        '  Sets a dirty state to true to indicate that changes have been made
        '  to the object directly or after an underlying object has been modified
        Public Sub MarkDirty() Implements IDirty.MarkDirty
            _dirtyState = True
            OnDirtyStateChanged()
        End Sub

        Public Sub OnDirtyStateChanged() Implements IDirty.OnDirtyStateChanged
            RaiseEvent DirtyStateChanged(Me, New EventArgs)
        End Sub

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Friend Sub OnPropertyChanged(ByVal prop As String)
            ' Dirty is set before PropertyChanged is raised, so handlers already see IsDirty() as
            ' True.
            DirtyState = True
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(prop))
        End Sub

#End Region

#Region "IEquitable"


        ''' <summary>
        ''' New entities hash by reference and saved ones by Id, so the hash changes whenever Id is
        ''' assigned or cleared.
        ''' </summary>
        Public Overrides Function GetHashCode() As Integer
            If IsNew Then
                Return MyBase.GetHashCode()
            Else
                Return Id.GetHashCode()
            End If
        End Function

        Public Overloads Function Equals(ByVal other As EntityBase) As Boolean Implements System.IEquatable(Of EntityBase).Equals
            ' Equal only when both are the same runtime type with the same Id; new entities (Id 0)
            ' are equal only to themselves.
            If (Not Me Is Nothing And Not other Is Nothing) AndAlso (Me.GetType().Equals(other.GetType())) Then
                Return Id = other.Id AndAlso (Not IsNew OrElse ReferenceEquals(Me, other))
            Else
                Return False
            End If
        End Function

        Public Overrides Function Equals(ByVal Obj As [Object]) As Boolean
            ' TryCast yields Nothing for a non-EntityBase argument; Nothing passes
            ' through and returns False.
            Return Equals(TryCast(Obj, EntityBase))
        End Function

        Public Shared Operator =(ByVal lhs As EntityBase, ByVal rhs As EntityBase) As Boolean
            ' Object.Equals returns True for two Nothings and False for one Nothing, and otherwise
            ' calls the overridden Equals.
            Return [Object].Equals(lhs, rhs)
        End Operator

        Public Shared Operator <>(ByVal lhs As EntityBase, ByVal rhs As EntityBase) As Boolean
            Return Not [Object].Equals(lhs, rhs)
        End Operator


#End Region

    End Class

End Namespace
