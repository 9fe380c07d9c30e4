Namespace Forms
''' <summary>
''' Shown modally at start (when the option is on): the program's name and version, for two
''' seconds or until clicked.
''' </summary>
Public Class FrmSplashScreen
    Inherits Form

    ''' <summary>
    ''' Interval is in milliseconds, so 2000 is the two-second display. The WinForms timer raises
    ''' Tick on the UI thread, which lets CloseSplash close the form directly.
    ''' </summary>
    Private WithEvents TmrClose As New System.Windows.Forms.Timer With {.Interval = 2000}

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(360, 140)
        Me.BackColor = SystemColors.Window

        Dim lblName As New Label With {.Text = "Adressen Programma Pro", .Font = New Font(Me.Font.FontFamily, 16, FontStyle.Bold), .AutoSize = True, .Location = New Point(20, 35)}
        Dim lblVersion As New Label With {.Text = String.Format(My.Resources.CommonLanguage.AboutVersion, My.Application.Info.Version), .AutoSize = True, .Location = New Point(23, 80)}
        Me.Controls.Add(lblName)
        Me.Controls.Add(lblVersion)
        ' Clicks on a label do not reach the form, so each label needs its own handler besides the
        ' form's. All three share the timer's close routine.
        AddHandler lblName.Click, AddressOf CloseSplash
        AddHandler lblVersion.Click, AddressOf CloseSplash
        AddHandler Me.Click, AddressOf CloseSplash
    End Sub

    Private Sub FrmSplashScreen_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Starting on Shown rather than in New makes the two seconds count from when the form is
        ' first visible.
        TmrClose.Start()
    End Sub

    Private Sub CloseSplash(ByVal sender As Object, ByVal e As EventArgs) Handles TmrClose.Tick
        ' Stopping first means a click that closes the form early leaves no later Tick to call
        ' Close again.
        TmrClose.Stop()
        Me.Close()
    End Sub

End Class
End Namespace
