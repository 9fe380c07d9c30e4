Imports MelraLin.Domain.Entities

Namespace Events

    ''' <summary>
    ''' Carries the entity an event is about.
    ''' </summary>
    Public Class EntityEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' The entity is stored untyped here; the generic subclass casts it back to its own type
        ''' when it is read.
        ''' </summary>
        Private ReadOnly _entity As EntityBase

        Public Sub New(ByVal ent As EntityBase)
            _entity = ent
        End Sub

        Public ReadOnly Property Entity As EntityBase
            Get
                Return _entity
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Carries an entity of a known type.
    ''' </summary>
    Public Class EntityEventArgs(Of T As EntityBase)
        Inherits EntityEventArgs

        Public Sub New(ByVal ent As T)
            MyBase.New(ent)
        End Sub

        ''' <summary>
        ''' Shadows hides the base Entity, so a handler holding the typed class gets T, and one
        ''' holding only EntityEventArgs still gets EntityBase. The constructor accepts only a T, so
        ''' the DirectCast gets either a T or Nothing.
        ''' </summary>
        Public Shadows ReadOnly Property Entity As T
            Get
                Return DirectCast(MyBase.Entity, T)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' This class and the Email and Group ones add nothing but a fixed type argument, so event
    ''' declarations and handlers can name a concrete argument class.
    ''' </summary>
    Public Class ContactEventArgs
        Inherits EntityEventArgs(Of Contact)

        Public Sub New(ByVal ent As Contact)
            MyBase.New(ent)
        End Sub

    End Class

    Public Class EmailEventArgs
        Inherits EntityEventArgs(Of Email)

        Public Sub New(ByVal ent As Email)
            MyBase.New(ent)
        End Sub

    End Class

    Public Class GroupEventArgs
        Inherits EntityEventArgs(Of Group)

        Public Sub New(ByVal ent As Group)
            MyBase.New(ent)
        End Sub

    End Class

    ''' <summary>
    ''' Asks for a new view (a list panel) with the given title.
    ''' </summary>
    Public Class CreateViewEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' The title given by the requester, returned unchanged.
        ''' </summary>
        Private ReadOnly _displayString As String

        Public Sub New(ByVal displayString As String)
            _displayString = displayString
        End Sub

        Public ReadOnly Property DisplayString As String
            Get
                Return _displayString
            End Get
        End Property

    End Class

End Namespace
