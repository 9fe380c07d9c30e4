Imports MelraLin.Domain.Query

Namespace Forms.Criteria.ParameterSets
''' <summary>
''' Holds a date range, with the lower limit at index 0 and the higher limit at index 1.
''' </summary>
Public Class DateBetween

    Inherits ParameterSet

#Region "Private variables"

    ''' <summary>
    ''' The criterion this set reads in the constructor and overwrites only in SaveParameters; edits
    ''' stay in the two properties until then.
    ''' </summary>
    Private c As Critirea(Of Date)

#End Region

#Region "Properties"

    <Attributes.LocCategory("General")> _
    <Attributes.LocDescription("QueryDateGeneral")> _
    <Attributes.LocDisplayName("LowerLimit")> _
    Public Property LowerLimit() As Date

    <Attributes.LocCategory("General")> _
    <Attributes.LocDescription("QueryDateGeneral")> _
    <Attributes.LocDisplayName("HigherLimit")> _
    Public Property HigherLimit() As Date

#End Region

#Region "Public Functions"

    ''' <summary>
    ''' A limit with no stored value keeps the default Date, which Validate treats as empty, so one
    ''' stored value fills LowerLimit only and validation fails until HigherLimit is set.
    ''' </summary>
    Public Sub New(ByVal q As Critirea(Of Date))
        Me.c = q

        If q.Values.Count >= 1 Then
            Me.LowerLimit = q.Values.Item(0)
        End If

        If q.Values.Count >= 2 Then
            Me.HigherLimit = q.Values.Item(1)
        End If
    End Sub

#End Region

#Region "Implemented Functions"

    Public Overrides Sub SaveParameters()
        ' The list is cleared first, so the limits always end at positions 0 and 1.
        Me.c.ClearValues()

        ' Lower is added before higher, matching the indices the constructor reads back.
        Me.c.Values.Add(Me.LowerLimit)
        Me.c.Values.Add(Me.HigherLimit)
    End Sub

    ''' <summary>
    ''' The empty check runs first, so an unset limit is reported instead of being compared, and
    ''' only one message is shown.
    ''' </summary>
    Public Overrides Function Validate() As Boolean
        'Empty
        If Me.LowerLimit = Nothing Or Me.HigherLimit = Nothing Then
            MessageBox.Show(My.Resources.CommonLanguage.ParameterSetDateBetweenEmpty, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        ElseIf Me.LowerLimit > Me.HigherLimit Then
            ' Equal limits pass, so the same date in both fields is accepted as a range.
            MessageBox.Show(My.Resources.CommonLanguage.ParameterSetGeneralLowGtHigher, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        Else
            Return True
        End If
    End Function

#End Region

End Class
End Namespace
