''' <summary>
''' Event data that holds a path given at construction and a writable AddressbookOutdated flag
''' starting False; handlers that receive the same instance can change either value.
''' </summary>
Public Class ConversionConflictEventArgs
    Inherits System.EventArgs

#Region " Fields "

    Private _Path As String
    Private _AddressbookOutdated As Boolean

#End Region 'Fields

#Region " Constructors "

    ''' <summary>
    ''' Stores the path through the property setter, and a Nothing path is kept as it is.
    ''' </summary>
    Sub New(ByVal path As String)
        Me.Path = path
    End Sub

#End Region 'Constructors

#Region " Properties "

    Public Property Path() As String
        Get
            Return _Path
        End Get
        Set(ByVal value As String)
            _Path = value
        End Set
    End Property

    Public Property AddressbookOutdated() As Boolean
        Get
            Return _AddressbookOutdated
        End Get
        Set(ByVal value As Boolean)
            _AddressbookOutdated = value
        End Set
    End Property

#End Region 'Properties

End Class
