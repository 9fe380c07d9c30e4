' Pairs a name with an optional Exception in a plain object; it has no base class, so it is stored
' or passed around rather than thrown.
Namespace Classes
Public Class ImportEntityException
#Region "Constructors"
    ''' <summary>
    ''' Leaves both Name and Exception as Nothing until set.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(name As String)
        Me.Name = name
    End Sub

    ''' <summary>
    ''' Stores both arguments unchecked, so either may still be Nothing.
    ''' </summary>
    Public Sub New(name As String, exception As Exception)
        Me.Name = name
        Me.Exception = exception
    End Sub
#End Region

#Region "Properties"
    Private _Name As String
    Private _Exception As Exception

    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(value As String)
            Me._Name = value
        End Set
    End Property

    Public Property Exception() As Exception
        Get
            Return Me._Exception
        End Get
        Set(value As Exception)
            Me._Exception = value
        End Set
    End Property
#End Region
End Class
End Namespace
