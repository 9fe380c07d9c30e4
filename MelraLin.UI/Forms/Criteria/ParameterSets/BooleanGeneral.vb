' Edits one Boolean value of a criterion: the constructor copies the criterion's first value into
' Value, Validate always accepts, and SaveParameters writes Value back as the criterion's single
' value.
Imports MelraLin.Domain.Query

Namespace Forms.Criteria.ParameterSets
Public Class BooleanGeneral

    Inherits ParameterSet

#Region "Private variables"

    Private c As Critirea(Of Boolean)

#End Region

#Region "Properties"

    <Attributes.LocCategory("General")> _
    <Attributes.LocDescription("QueryBooleanGeneral")> _
    <Attributes.LocDisplayName("Value")> _
    Public Property Value() As Boolean

#End Region

#Region "Public Functions"

    Public Sub New(ByVal q As Critirea(Of Boolean))
        Me.c = q

        ' With no stored values, Value keeps its default of False.
        If q.Values.Count >= 1 Then
            Me.Value = q.Values.Item(0)
        End If
    End Sub

#End Region

#Region "Implemented Functions"

    Public Overrides Sub SaveParameters()
        Me.c.SingleValue = Me.Value
    End Sub

    Public Overrides Function Validate() As Boolean
        Return True
    End Function

#End Region

End Class
End Namespace
