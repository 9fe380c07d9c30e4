' Edits one text value for a String criterion: the first stored string seeds Value, Validate
' refuses blank text, and SaveParameters writes Value back as the single value.
Imports MelraLin.Domain.Query

Namespace Forms.Criteria.ParameterSets
Public Class StringLike

    Inherits ParameterSet

#Region "Private variables"

    Private c As Critirea(Of String)

#End Region

#Region "Properties"

    <Attributes.LocCategory("General")> _
    <Attributes.LocDescription("QueryStringLike")> _
    <Attributes.LocDisplayName("Value")> _
    Public Property Value() As String

#End Region

#Region "Public Functions"

    Public Sub New(ByVal q As Critirea(Of String))
        Me.c = q

        ' An empty criterion leaves Value as Nothing, which Validate then rejects.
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
        ' Whitespace-only input such as "  " fails just like Nothing or an empty string.
        If String.IsNullOrWhiteSpace(Me.Value) Then
            MessageBox.Show(My.Resources.CommonLanguage.ParameterSetGeneralEnterStringValue, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            Return True
        End If
    End Function

#End Region

End Class
End Namespace
