' Edits two day counts in an Integer criterion, position 0 as past days and position 1 as coming
' days; the constructor reads them by position and SaveParameters rewrites both in that order.
Imports MelraLin.Domain.Query

Namespace Forms.Criteria.ParameterSets
Public Class DatePastAndComing

    Inherits ParameterSet

#Region "Private variables"

    Private c As Critirea(Of Integer)

#End Region

#Region "Properties"

    <Attributes.LocCategory("General")> _
    <Attributes.LocDescription("QueryDateGeneral")> _
    <Attributes.LocDisplayName("Pastdays")> _
    Public Property PastDays() As Integer

    <Attributes.LocCategory("General")> _
    <Attributes.LocDescription("QueryDateGeneral")> _
    <Attributes.LocDisplayName("Comingdays")> _
    Public Property ComingDays() As Integer

#End Region

#Region "Public Functions"

    Public Sub New(ByVal q As Critirea(Of Integer))
        Me.c = q

        If q.Values.Count >= 1 Then
            Me.PastDays = q.Values.Item(0)
        End If

        ' With only one stored value, ComingDays stays 0; for example Values {7} loads as 7 and 0.
        If q.Values.Count >= 2 Then
            Me.ComingDays = q.Values.Item(1)
        End If
    End Sub

#End Region

#Region "Implemented Functions"

    Public Overrides Sub SaveParameters()
        ' Clearing first keeps the list at exactly two entries, past then coming.
        Me.c.ClearValues()

        Me.c.Values.Add(Me.PastDays)
        Me.c.Values.Add(Me.ComingDays)
    End Sub

    Public Overrides Function Validate() As Boolean
        Return True
    End Function

#End Region

End Class
End Namespace
