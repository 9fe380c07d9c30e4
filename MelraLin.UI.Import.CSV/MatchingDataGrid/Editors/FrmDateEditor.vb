' Modal dialog that lets the user pick a date or explicitly choose no value. The caller sets
' Value, shows the form, and after it closes reads Value together with Empty. Both buttons end the
' dialog with OK, so Empty, not the dialog result, tells a chosen date from a request to clear.
Namespace MatchingDataGrid.Editors
Public Class FrmDateEditor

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

    End Sub

    '==========================================================================================
    ' Properties
    '==========================================================================================

    Public Property Value As Date
        Get
            ' The date is held only in the picker; assigning one outside the picker's MinDate to
            ' MaxDate range raises ArgumentOutOfRangeException.
            Return DtpDate.Value
        End Get
        Set(value As Date)
            DtpDate.Value = value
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

    Private Sub FrmDateEditor_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Reset on each load so a form instance shown again does not keep an earlier Empty choice.
        _empty = False
    End Sub

    Private Sub BtnOk_Click(sender As System.Object, e As System.EventArgs) Handles BtnOk.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnEmpty_Click(sender As System.Object, e As System.EventArgs) Handles BtnEmpty.Click
        ' The flag is set before DialogResult, which closes the modal form, so it is already true
        ' when the caller reads it.
        _empty = True
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
End Namespace
