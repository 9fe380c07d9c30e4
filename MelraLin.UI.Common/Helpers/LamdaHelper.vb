' Turns a member-access lambda into a dotted path by walking the chain of MemberExpression nodes
' outward from the last member. A Convert node, as wrapped around value-type results, is unwrapped
' first; a body that is not a member access yields Nothing.
Imports System.Linq.Expressions

Namespace Helpers
Public Class LamdaHelper

    Public Shared Function GetLamdaExpressionString(Of P, Q)(ByVal expr As Expression(Of Func(Of P, Q))) As String

        Dim memberExpression As MemberExpression = Nothing
        Dim returnString As String = Nothing

        If expr.Body.NodeType = ExpressionType.Convert OrElse expr.Body.NodeType = ExpressionType.ConvertChecked Then
            memberExpression = TryCast(TryCast(expr.Body, UnaryExpression)?.Operand, MemberExpression)
        Else
            memberExpression = TryCast(expr.Body, MemberExpression)
        End If

        Do While memberExpression IsNot Nothing

            Dim propertyName As String = memberExpression.Member.Name
            Dim propertyType As Type = memberExpression.Type

            If String.IsNullOrEmpty(returnString) Then
                returnString = propertyName.ToString
            Else
                ' Names are prepended because the walk runs backwards: x => x.Address.City visits
                ' City, then Address, giving Address.City.
                returnString = propertyName.ToString & "." & returnString
            End If

            memberExpression = TryCast(memberExpression.Expression, MemberExpression)

        Loop

        Return returnString

    End Function

End Class
End Namespace
