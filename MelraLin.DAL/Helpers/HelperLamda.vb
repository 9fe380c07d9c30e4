' Turns a lambda that selects a member chain, such as x => x.Address.City, into the dotted path
' "Address.City". It walks the MemberExpression nodes from the outermost member back toward the
' parameter.
Imports System.Linq.Expressions

Namespace Helpers
    Public Class HelperLamda
        Public Shared Function GetLamdaExpressionString(Of P, Q)(ByVal expr As Expression(Of Func(Of P, Q))) As String
            Dim MemEx As MemberExpression
            Dim returnValue As String = Nothing
            Select Case expr.Body.NodeType
                ' A value-type member returned as Object arrives wrapped in a Convert node, so the
                ' member is read from its operand.
                Case ExpressionType.Convert, ExpressionType.ConvertChecked
                    Dim ue = TryCast(expr.Body, UnaryExpression)
                    MemEx = If(ue IsNot Nothing, TryCast(ue.Operand, MemberExpression), Nothing)
                Case Else
                    MemEx = TryCast(expr.Body, MemberExpression)
            End Select
            Do While MemEx IsNot Nothing
                Dim itemTypeName = MemEx.Member.Name
                Dim itemType = MemEx.Type
                If String.IsNullOrEmpty(returnValue) Then
                    returnValue = (itemTypeName.ToString())
                Else
                    returnValue = itemTypeName.ToString() & "." & returnValue
                End If
                ' Stops at the parameter or at any node that is not a member access. If the body
                ' is no member access at all, the result is Nothing.
                MemEx = TryCast(MemEx.Expression, MemberExpression)
            Loop
            Return returnValue
        End Function
    End Class
End Namespace
