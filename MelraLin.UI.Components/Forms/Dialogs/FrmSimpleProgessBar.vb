Namespace Forms.Dialogs
''' <summary>
''' A small progress dialog: its Text is the title, Description the current step and Progress the
''' percentage (0-100). The caller closes it when the work is done.
''' </summary>
Public Class FrmSimpleProgessBar
    Inherits Form

    Private ReadOnly _lblDescription As New Label With {.Dock = DockStyle.Top, .Height = 36, .AutoEllipsis = True}
    Private ReadOnly _prbProgress As New ProgressBar With {.Dock = DockStyle.Top, .Minimum = 0, .Maximum = 100}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        ControlBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(400, 80)
        Padding = New Padding(10)
        Controls.Add(_prbProgress)
        Controls.Add(_lblDescription)
    End Sub

    Public Property Description As String
        Get
            Return _lblDescription.Text
        End Get
        Set(ByVal value As String)
            _lblDescription.Text = value
        End Set
    End Property

    Private _closeRequested As Boolean

    ''' <summary>
    ''' A worker may end before ShowDialog has shown the form (Mono pumps its messages while
    ''' showing); such a Close is kept and done once the form is shown.
    ''' The dialog ends on its DialogResult, not on a WM_CLOSE: Mono drops that message while another
    ''' modal form (the caller's, clicked just before) is still the active one. Hide gives up the
    ''' activation at once, so that the caller can close its own form next.
    ''' </summary>
    Public Shadows Sub Close()
        If Visible AndAlso IsHandleCreated Then
            DialogResult = DialogResult.OK
            Hide()
        Else
            _closeRequested = True
        End If
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        If _closeRequested Then Close()
    End Sub

    Public Property Progress As Integer
        Get
            Return _prbProgress.Value
        End Get
        Set(ByVal value As Integer)
            _prbProgress.Value = Math.Max(0, Math.Min(100, value))
        End Set
    End Property

End Class
End Namespace
