' Stands in for the XPTable grid library (not served by any registry): the comparers a Table
' sorts its rows with.
Imports XPTable.Models

Namespace Sorting

    ''' <summary>
    ''' Compares two cells of one column (Compare gets Cell objects, Nothing for a missing cell) in
    ''' ascending order; the table reverses the result for a descending sort. By default it compares
    ''' cell Data when both are of one comparable type (numbers, dates), else the shown text
    ''' (ignoring case), then cells with an image after cells without; missing cells come first.
    ''' </summary>
    Public MustInherit Class ComparerBase
        Implements IComparer

        Public Sub New(tableModel As TableModel, column As Integer, sortOrder As SortOrder)
            Me.TableModel = tableModel
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub

        Public ReadOnly Property TableModel As TableModel
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property SortOrder As SortOrder

        Public Overridable Function Compare(a As Object, b As Object) As Integer Implements IComparer.Compare
            Dim c1 As Cell = TryCast(a, Cell), c2 As Cell = TryCast(b, Cell)
            If c1 Is Nothing OrElse c2 Is Nothing Then Return If(c1 Is Nothing, 0, 1) - If(c2 Is Nothing, 0, 1)
            If c1.Data IsNot Nothing AndAlso c2.Data IsNot Nothing AndAlso c1.Data.GetType() Is c2.Data.GetType() AndAlso TypeOf c1.Data Is IComparable Then
                Return CType(c1.Data, IComparable).CompareTo(c2.Data)
            End If
            Dim result As Integer = String.Compare(c1.DisplayText(), c2.DisplayText(), StringComparison.CurrentCultureIgnoreCase)
            If result = 0 Then result = If(c1.Image Is Nothing, 0, 1) - If(c2.Image Is Nothing, 0, 1)
            Return result
        End Function
    End Class

    ''' <summary>The comparer of text, number, date and image columns: the default comparison.</summary>
    Public Class CellComparer
        Inherits ComparerBase

        Public Sub New(tableModel As TableModel, column As Integer, sortOrder As SortOrder)
            MyBase.New(tableModel, column, sortOrder)
        End Sub
    End Class

    ''' <summary>Puts unchecked cells before checked ones.</summary>
    Public Class CheckBoxComparer
        Inherits ComparerBase

        Public Sub New(tableModel As TableModel, column As Integer, sortOrder As SortOrder)
            MyBase.New(tableModel, column, sortOrder)
        End Sub

        Public Overrides Function Compare(a As Object, b As Object) As Integer
            Dim c1 As Cell = TryCast(a, Cell), c2 As Cell = TryCast(b, Cell)
            Return If(c1 IsNot Nothing AndAlso c1.Checked, 1, 0) - If(c2 IsNot Nothing AndAlso c2.Checked, 1, 0)
        End Function
    End Class

End Namespace
