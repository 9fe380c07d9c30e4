' Edits one integer for a criterion: the first stored value seeds Value, Validate accepts any
' integer, and SaveParameters writes Value back as the criterion's single value.
Imports MelraLin.Domain.Query

Namespace Forms.Criteria.ParameterSets
Public Class IntegerGeneral

    Inherits ParameterSet

#Region "Private variables"

    Private c As Critirea(Of Integer)

#End Region

#Region "Properties"

    <Attributes.LocCategory("General")> _
    <Attributes.LocDescription("QueryIntegerGeneral")> _
    <Attributes.LocDisplayName("Value")> _
    Public Property Value() As Integer

#End Region

#Region "Public Functions"

    Public Sub New(ByVal q As Critirea(Of Integer))
        Me.c = q

        ' An empty criterion leaves Value at 0, and any later values are not loaded.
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
