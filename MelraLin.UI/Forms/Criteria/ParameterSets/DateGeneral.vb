' Edits one date for a criterion: the first stored date seeds Value, Validate accepts any date,
' and SaveParameters writes Value back as the criterion's single value.
Imports MelraLin.Domain.Query

Namespace Forms.Criteria.ParameterSets
Public Class DateGeneral

    Inherits ParameterSet

#Region "Private variables"

    Private c As Critirea(Of Date)

#End Region

#Region "Properties"

    <Attributes.LocCategory("General")> _
    <Attributes.LocDescription("QueryDateGeneral")> _
    <Attributes.LocDisplayName("Value")> _
    Public Property Value() As Date

#End Region

#Region "Public Functions"

    Public Sub New(ByVal q As Critirea(Of Date))
        Me.c = q

        ' When the criterion holds no dates, Value stays at the Date type's default.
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
