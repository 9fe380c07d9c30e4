Imports XPTable.Models
Imports XPTable.Sorting

Namespace Controls.Tables
''' <summary>
''' Sorts cells by their SortValue1, then by SortValue2 (e.g. last name, then first name),
''' ignoring case; a missing value comes first.
''' </summary>
Public Class SortValuesComparer
    Inherits ComparerBase

    Public Sub New(ByVal tableModel As TableModel, ByVal column As Integer, ByVal sortOrder As SortOrder)
        MyBase.New(tableModel, column, sortOrder)
    End Sub

    Public Overrides Function Compare(ByVal a As Object, ByVal b As Object) As Integer
        Dim c1 As Cell = TryCast(a, Cell), c2 As Cell = TryCast(b, Cell)
        If c1 Is Nothing OrElse c2 Is Nothing Then Return MyBase.Compare(a, b)
        Dim result As Integer = String.Compare(CStr(c1.SortValue1), CStr(c2.SortValue1), StringComparison.CurrentCultureIgnoreCase)
        If result = 0 Then result = String.Compare(CStr(c1.SortValue2), CStr(c2.SortValue2), StringComparison.CurrentCultureIgnoreCase)
        Return result
    End Function

End Class
End Namespace
