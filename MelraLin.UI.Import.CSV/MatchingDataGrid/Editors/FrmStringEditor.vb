' Modal dialog for editing a text value or explicitly choosing no value. The caller sets Value,
' shows the form and afterwards reads Value and Empty; both buttons close with OK.
Namespace MatchingDataGrid.Editors
Public Class FrmStringEditor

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

    Public Property Value As String
        Get
            ' The text lives only in the text box; OK with a blank box returns an empty string
            ' with Empty still false, which is how a blank entry differs from clicking the empty
            ' button.
            Return TxtValue.Text
        End Get
        Set(value As String)
            TxtValue.Text = value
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
        ' Runs on every load, so reopening the same instance starts with Empty false.
        _empty = False
    End Sub

    Private Sub BtnOk_Click(sender As System.Object, e As System.EventArgs) Handles BtnOk.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    Private Sub BtnEmpty_Click(sender As System.Object, e As System.EventArgs) Handles BtnEmpty.Click
        ' Set before DialogResult, which closes the modal form, so the caller sees it right after
        ' the dialog returns.
        _empty = True
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
End Namespace
