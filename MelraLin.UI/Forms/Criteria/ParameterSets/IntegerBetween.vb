' Edits a lower and a higher integer limit kept in an Integer criterion at positions 0 and 1; the
' constructor reads them by position, Validate rejects a reversed pair, and SaveParameters
' rewrites both in order.
Imports MelraLin.Domain.Query

Namespace Forms.Criteria.ParameterSets
Public Class IntegerBetween

    Inherits ParameterSet

#Region "Private variables"

    Private c As Critirea(Of Integer)

#End Region

#Region "Properties"

    <Attributes.LocCategory("General")> _
    <Attributes.LocDescription("QueryIntegerGeneral")> _
    <Attributes.LocDisplayName("LowerLimit")> _
    Public Property LowerLimit() As Integer

    <Attributes.LocCategory("General")> _
    <Attributes.LocDescription("QueryIntegerGeneral")> _
    <Attributes.LocDisplayName("HigherLimit")> _
    Public Property HigherLimit() As Integer

#End Region

#Region "Public Functions"

    Public Sub New(ByVal q As Critirea(Of Integer))
        Me.c = q

        If q.Values.Count >= 1 Then
            Me.LowerLimit = q.Values.Item(0)
        End If

        ' If only one value is stored, HigherLimit stays 0.
        If q.Values.Count >= 2 Then
            Me.HigherLimit = q.Values.Item(1)
        End If
    End Sub

#End Region

#Region "Implemented Functions"

    Public Overrides Sub SaveParameters()
        ' Clearing first means the criterion ends with exactly the two limits, lower before
        ' higher.
        Me.c.ClearValues()

        Me.c.Values.Add(Me.LowerLimit)
        Me.c.Values.Add(Me.HigherLimit)
    End Sub

    Public Overrides Function Validate() As Boolean
        ' Equal limits pass: 3 and 3 returns True, while 5 and 3 shows the error and returns
        ' False.
        If Me.LowerLimit > Me.HigherLimit Then
            MessageBox.Show(My.Resources.CommonLanguage.ParameterSetGeneralLowGtHigher, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            Return True
        End If
    End Function

#End Region

End Class
End Namespace
