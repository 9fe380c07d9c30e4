' Describes one export column for entity type T. The header text comes from the NameFunction
' expression through EntityHelper. The cell value comes from ValueFunction or, when none is set,
' from compiling NameFunction itself. Validator, when set, decides for each entity whether any
' value is produced.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common.Helpers
Namespace Processors
    Public Class ExportField(Of T As EntityBase)
        Public Property ValueFunction As Func(Of T, Object)
        Public Property NameFunction As Linq.Expressions.Expression(Of Func(Of T, Object))
        Public Property Validator As Func(Of T, Boolean)
        Public Sub New(ByVal valueNameFunction As Linq.Expressions.Expression(Of Func(Of T, Object)))
            _NameFunction = valueNameFunction
        End Sub

        Public Sub New(ByVal nameFunction As Linq.Expressions.Expression(Of Func(Of T, Object)), ByVal valueFunction As Func(Of T, Object))
            _ValueFunction = valueFunction
            _NameFunction = nameFunction
        End Sub

        Public Function Name() As String
            Return EntityHelper.GetLocalizedEntityString(NameFunction)
        End Function

        Public Function Value(ByVal ent As T) As String
            If Validator Is Nothing OrElse Validator(ent) Then
                If ValueFunction Is Nothing Then
                    ' The expression is compiled again on every call, that is, once per cell.
                    Return NameFunction.Compile()(ent)
                Else
                    Return ValueFunction(ent)
                End If
            Else
                ' An entity rejected by Validator gets Nothing instead of a value.
                Return Nothing
            End If
        End Function

        Public Overrides Function ToString() As String
            Return Name()
        End Function
    End Class
End Namespace
