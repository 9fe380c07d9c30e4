' Query criteria. The non-generic base holds a field path and an operator, and the generic
' subclass holds typed values for that field. The path comes either from a property lambda, turned
' into a dotted name by HelperLamda, or from a plain string. The base exposes the values only as
' an untyped ICollection, so a list of mixed criteria can be read in one way.
Imports System.ComponentModel
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Helpers
Imports MelraLin.Domain.Validate
Imports MelraLin.Domain.Enums
Imports System.Linq.Expressions

Namespace Query

    Public Class Critirea(Of T) : Inherits Critirea

        ''' <summary>
        ''' Held as a BindingList, which raises ListChanged on each add, remove or clear.
        ''' </summary>
        Friend WithEvents _values As BindingList(Of T)

        Public Sub New()
            MyBase.New()
            _values = New BindingList(Of T)
        End Sub

        Public ReadOnly Property Values As BindingList(Of T)
            Get
                Return _values
            End Get
        End Property


        ''' <summary>
        ''' Replaces every existing value with the one given: writing 3 to a list holding 1 and 2
        ''' leaves just 3.
        ''' </summary>
        Public WriteOnly Property SingleValue As T
            Set(ByVal value As T)
                _values.Clear()
                _values.Add(value)
            End Set
        End Property

        Public Overrides ReadOnly Property GetValues As ICollection
            Get
                Return _values
            End Get
        End Property

        ''' <summary>
        ''' Clears through Values, which returns the same list as _values.
        ''' </summary>
        Public Overrides Sub ClearValues()
            Values.Clear()
        End Sub

    End Class

    Public MustInherit Class Critirea

        Friend _field As String
        Friend _operator As Operators

        Public MustOverride ReadOnly Property GetValues() As System.Collections.ICollection
        Public MustOverride Sub ClearValues()

        Public Sub New()
        End Sub

        Public Property [Operator] As Operators
            Get
                Return _operator
            End Get
            Set(ByVal value As Operators)
                _operator = value
            End Set
        End Property

        ' Sets the Field by Selection in the Designer to 
        Public Function Field(Of P, Q)(ByVal expr As Expression(Of Func(Of P, Q))) As Critirea
            _field = HelperLamda.GetLamdaExpressionString(expr)
            Return Me
        End Function

        'Sets the Field as created from the Helper source or manually set
        Public Sub Field(ByVal f As String)
            _field = f
        End Sub

        Public Function Field() As String
            Return _field
        End Function

        Public Overrides Function ToString() As String
            Return _field
        End Function

    End Class


End Namespace
