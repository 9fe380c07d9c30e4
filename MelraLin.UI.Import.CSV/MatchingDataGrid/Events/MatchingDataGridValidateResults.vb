' Event arguments carrying the outcome of checking one grid cell: whether it is valid, its text,
' its column and row, and an expected type name. Each value sits in a private field behind a
' public read-write property, so whoever receives the arguments can read or change them.
Namespace MatchingDataGrid.Events
Public Class MatchingDataGridValidateResults
    Inherits EventArgs

    '==========================================================================================
    ' Variables
    '==========================================================================================
    Private _Valid As Boolean
    Private _Value As String
    Private _columnIndex As Integer
    Private _rowIndex As Integer
    Private _ExpectedType As String

    '==========================================================================================
    ' Constructor
    '==========================================================================================
    Sub New()

    End Sub

    ''' <summary>
    ''' The parameters are ByRef but only read, so the caller's variables are never changed;
    ''' ExpectedType is not set here and stays Nothing until assigned.
    ''' </summary>
    Sub New(ByRef valid As Boolean, ByRef value As String, _
            ByRef columnIndex As Integer, ByRef rowIndex As Integer)
        Me.Valid = valid
        Me.Value = value
        Me.columnIndex = columnIndex
        Me.rowIndex = rowIndex
    End Sub

    '==========================================================================================
    ' Properties
    '==========================================================================================
    Public Property Valid As Boolean
        Get
            Return _Valid
        End Get
        Set(ByVal value As Boolean)
            _Valid = value
        End Set
    End Property

    Public Property Value As String
        Get
            Return _Value
        End Get
        Set(ByVal value As String)
            _Value = value
        End Set
    End Property

    ''' <summary>
    ''' Because Visual Basic ignores case, the constructor parameter of the same name hides this
    ''' property, which is why the constructor assigns it through Me.
    ''' </summary>
    Public Property columnIndex As Integer
        Get
            Return _columnIndex
        End Get
        Set(ByVal value As Integer)
            _columnIndex = value
        End Set
    End Property

    Public Property rowIndex As Integer
        Get
            Return _rowIndex
        End Get
        Set(ByVal value As Integer)
            _rowIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Only set through this property; with the parameterless constructor every other property also
    ''' keeps its default, False, Nothing or 0.
    ''' </summary>
    Public Property ExpectedType As String
        Get
            Return _ExpectedType
        End Get
        Set(ByVal value As String)
            _ExpectedType = value
        End Set
    End Property

    '==========================================================================================
    ' Methods
    '==========================================================================================

End Class
End Namespace
