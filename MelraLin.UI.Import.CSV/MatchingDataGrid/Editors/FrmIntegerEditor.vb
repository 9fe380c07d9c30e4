' Modal dialog for entering a whole number or explicitly choosing no value. The caller sets Value,
' shows the form and, once it closes, reads Value and Empty. Both buttons close with OK, so Empty
' is what distinguishes a cleared value from an entered one.
Namespace MatchingDataGrid.Editors
Public Class FrmIntegerEditor

    '==========================================================================================
    ' Variables
    '==========================================================================================
    Private _empty As Boolean = False


    '==========================================================================================
    ' Constructor
    '==========================================================================================
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If NupValue.Maximum > Integer.MaxValue Then NupValue.Maximum = Integer.MaxValue
        ' The up-down control works in Decimal; clamping both limits to the Integer range keeps
        ' the CInt conversion in the Value getter from overflowing.
        If NupValue.Minimum < Integer.MinValue Then NupValue.Minimum = Integer.MinValue

    End Sub

    '==========================================================================================
    ' Properties
    '==========================================================================================

    Public Property Value As Integer
        Get
            ' If the control allows decimal places, CInt rounds to the nearest integer with ties
            ' to even, so 2.5 gives 2 and 3.5 gives 4.
            Return CInt(NupValue.Value)
        End Get
        Set(value As Integer)
            ' A value outside the control's Minimum and Maximum raises
            ' ArgumentOutOfRangeException.
            NupValue.Value = value
        End Set
    End Property

    Public ReadOnly Property Empty As Boolean
        Get
            Return _empty
        End Get
    End Property

    '========================================================================================== 
    ' Methods
    '==========================================================================================

    '========================================================================================== 
    ' Events
    '==========================================================================================

    Private Sub FrmIntegerEditor_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        _empty = False
        ' Selects as many characters as the current value's text has, for example 4 for 1234 or 2
        ' for -5, so the first keystroke replaces the shown number.
        NupValue.Select(0, NupValue.Value.ToString.Length)
    End Sub

    Private Sub BtnOk_Click(sender As System.Object, e As System.EventArgs) Handles BtnOk.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnEmpty_Click(sender As System.Object, e As System.EventArgs) Handles BtnEmpty.Click
        _empty = True
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
End Namespace
