' Edits a whole number of days for an Integer criterion: the first stored value seeds Days, any
' number is accepted, and SaveParameters stores Days as the single value.
Imports MelraLin.Domain.Query

Namespace Forms.Criteria.ParameterSets
Public Class DateDays

    Inherits ParameterSet

#Region "Private variables"

    Private c As Critirea(Of Integer)

#End Region

#Region "Properties"

    <Attributes.LocCategory("General")> _
    <Attributes.LocDescription("QueryDateDays")> _
    <Attributes.LocDisplayName("Days")> _
    Public Property Days() As Integer

#End Region

#Region "Public Functions"

    Public Sub New(ByVal q As Critirea(Of Integer))
        Me.c = q

        ' An empty criterion leaves Days at 0, and values after the first are ignored.
        If q.Values.Count >= 1 Then
            Me.Days = q.Values.Item(0)
        End If
    End Sub

#End Region

#Region "Implemented Functions"

    Public Overrides Sub SaveParameters()
        Me.c.SingleValue = Me.Days
    End Sub

    Public Overrides Function Validate() As Boolean
        Return True
    End Function

#End Region

End Class
End Namespace
