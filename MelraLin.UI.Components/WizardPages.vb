''' <summary>
''' A TabControl for wizards: at run time its tab headers are hidden and each page fills the
''' control, so only code (SelectedTab) moves between the pages. The designer still shows the tabs.
''' </summary>
Public Class WizardPages
    Inherits TabControl

    Private Const TCM_ADJUSTRECT As Integer = &H1328

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Windows: no room is kept for the tab headers.
        If m.Msg = TCM_ADJUSTRECT AndAlso Not DesignMode Then
            m.Result = New IntPtr(1)
            Return
        End If
        MyBase.WndProc(m)
    End Sub

    Public Overrides ReadOnly Property DisplayRectangle As Rectangle
        Get
            If DesignMode Then Return MyBase.DisplayRectangle
            Return ClientRectangle
        End Get
    End Property

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        ' Ctrl+Tab and Ctrl+PageUp/Down would switch pages past the wizard's buttons.
        If e.Control AndAlso (e.KeyCode = Keys.Tab OrElse e.KeyCode = Keys.PageUp OrElse e.KeyCode = Keys.PageDown) Then Return
        MyBase.OnKeyDown(e)
    End Sub

End Class
