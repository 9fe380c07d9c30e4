Imports MelraLin.UI.Panels

Public Class FrmWait
    'is used to wait until a asynchronous function completes
    Dim pan As PanBase
    Public Sub New(ByVal pan As PanBase)
        InitializeComponent()
        Me.pan = pan
    End Sub
    Private Sub FrmWait_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        While pan.IsLoadingAsync
            Application.DoEvents()
        End While
        Me.Close()
    End Sub
End Class
