' Edits a list of strings for a String criterion: the constructor copies the stored values into
' Values, the list is edited with the standard string collection editor, Validate requires at
' least one entry, and SaveParameters replaces the criterion's values with the list.
Imports MelraLin.Domain.Query

Namespace Forms.Criteria.ParameterSets
Public Class StringIn

    Inherits ParameterSet

#Region "Private variables"

    Private c As Critirea(Of String)

#End Region

#Region "Properties"

    <Attributes.LocCategory("General")> _
    <Attributes.LocDescription("QueryStringIn")> _
    <Attributes.LocDisplayName("Values")> _
    <System.ComponentModel.Editor("System.Windows.Forms.Design.StringCollectionEditor, " & vbCrLf & _
    "System.Design, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", _
    GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property Values() As List(Of String) = New List(Of String)

#End Region

#Region "Public Functions"

    Public Sub New(ByVal q As Critirea(Of String))
        Me.c = q

        If q.Values.Count >= 1 Then
            ' ToList makes a separate list, so edits reach the criterion only through
            ' SaveParameters.
            Me.Values = q.Values.ToList()
        End If
    End Sub

#End Region

#Region "Implemented Functions"

    Public Overrides Sub SaveParameters()
        Me.c.ClearValues()

        For Each str As String In Me.Values
            Me.c.Values.Add(str)
        Next
    End Sub

    Public Overrides Function Validate() As Boolean
        ' Only the count is checked, so blank or repeated entries pass.
        If Me.Values.Count = 0 Then
            MessageBox.Show(My.Resources.CommonLanguage.ParameterSetStringSetEmpty, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            Return True
        End If
    End Function

#End Region

End Class
End Namespace
