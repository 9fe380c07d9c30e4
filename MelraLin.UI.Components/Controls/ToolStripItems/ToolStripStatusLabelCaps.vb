Namespace Controls.ToolStripItems
''' <summary>
''' A status label that is enabled while Caps Lock is on (greyed out otherwise). It checks the key
''' state while its ParentForm is active.
''' </summary>
Public Class ToolStripStatusLabelCaps
    Inherits ToolStripStatusLabel

    Private WithEvents _timer As New Timer With {.Interval = 250}
    Private _parentForm As Form

    Public Sub New()
        Text = My.Resources.CommonLanguage.CapsLock
        Enabled = False
    End Sub

    Public Property ParentForm As Form
        Get
            Return _parentForm
        End Get
        Set(ByVal value As Form)
            _parentForm = value
            _timer.Enabled = value IsNot Nothing
        End Set
    End Property

    Private Sub _timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
        If _parentForm Is Nothing OrElse Form.ActiveForm IsNot _parentForm Then Return
        Enabled = Control.IsKeyLocked(Keys.CapsLock)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then _timer.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
