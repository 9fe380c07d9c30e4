' Holds report layout settings: a typed column list, a title and a landscape flag. Report starts
' with an empty column list and landscape on. ImportedColumns has the same three properties but no
' constructor, so its Columns stays Nothing and Landscape False until assigned. The designer forms
' read all three from the ImportedColumns instance that FileOperations.LoadReport returns.
Namespace Entities

    ''' <summary>
    ''' T is limited to Column subclasses such as CompanyColumn or ContactColumn.
    ''' </summary>
    Public Class Report(Of T As Column)

#Region " Properties "

        Private _Columns As IList(Of T)
        Public Property Columns() As IList(Of T)
            Get
                Return _Columns
            End Get
            Set(ByVal Value As IList(Of T))
                ' Stores the caller's list reference, so later changes to that list show up here.
                _Columns = Value
            End Set
        End Property

        Private _Title As String
        Public Property Title() As String
            Get
                Return _Title
            End Get
            Set(ByVal Value As String)
                _Title = Value
            End Set
        End Property

        Private _Landscape As Boolean
        ''' <summary>
        ''' If true paper kind will be set to A4 Rotated, default is true
        ''' </summary>
        Public Property Landscape() As Boolean
            Get
                Return _Landscape
            End Get
            Set(ByVal Value As Boolean)
                _Landscape = Value
            End Set
        End Property

#End Region

#Region " Constructors "

        Public Sub New()
            Columns = New List(Of T)
            Landscape = True
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Carries a loaded layout; callers must check Columns for Nothing if it was never set.
    ''' </summary>
    Public Class ImportedColumns(Of T As Column)

#Region " Properties "

        Private _Columns As IList(Of T)
        Public Property Columns() As IList(Of T)
            Get
                Return _Columns
            End Get
            Set(ByVal Value As IList(Of T))
                _Columns = Value
            End Set
        End Property

        Private _Title As String
        Public Property Title() As String
            Get
                Return _Title
            End Get
            Set(ByVal Value As String)
                _Title = Value
            End Set
        End Property

        Private _Landscape As Boolean
        Public Property Landscape() As Boolean
            Get
                Return _Landscape
            End Get
            Set(ByVal Value As Boolean)
                _Landscape = Value
            End Set
        End Property

#End Region

    End Class

End Namespace
