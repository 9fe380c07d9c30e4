' Turns a property-access lambda into a dotted path string, for example "Company.Name" for x =>
' x.Company.Name.
Imports System.Linq.Expressions
Imports System.Reflection

Namespace Helpers
    Public Class HelperLamda

        ''' Gets the name of the referred property.
        Public Shared Function GetLamdaExpressionString(Of P, Q)(ByVal expr As Expression(Of Func(Of P, Q))) As String


            Dim _memberExpression As MemberExpression
            Dim body As Expression = expr.Body
            Dim _pId As String = Nothing

            ' When the lambda's result type differs from the property type, such as a value-type
            ' property returned as Object, the body is wrapped in a Convert node; unwrap it to
            ' reach the member access.
            If body.NodeType = ExpressionType.ConvertChecked OrElse body.NodeType = ExpressionType.Convert Then
                Dim uBody = TryCast(body, UnaryExpression)
                _memberExpression = TryCast(uBody?.Operand, MemberExpression)
            Else
                _memberExpression = TryCast(body, MemberExpression)
            End If

            ' Walks from the outermost member inward, putting each name in front of the path so
            ' far: "Name", then "Company.Name". The loop stops when the inner expression is the
            ' parameter rather than a member, and the result is Nothing if the body was never a
            ' member access.
            While _memberExpression IsNot Nothing

                Dim member As MemberInfo = _memberExpression.Member
                Dim properyType As MemberInfo = _memberExpression.Type

                If String.IsNullOrEmpty(_pId) Then
                    _pId = member.Name.ToString()
                Else
                    _pId = member.Name.ToString() + "." + _pId
                End If

                _memberExpression = TryCast(_memberExpression.Expression, MemberExpression)
            End While

            Return _pId

        End Function

    End Class

End Namespace
