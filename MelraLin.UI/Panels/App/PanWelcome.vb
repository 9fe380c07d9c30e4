' A dockable welcome panel that refuses every close request and can show a version-conflict
' notice. ShowConflict reveals the conflict area and picks its text from the event; ResetConflict
' hides it again.
Imports MelraLin.UI.ErrorHandling

Namespace Panels.App
Public Class PanWelcome
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent


    Public Sub New()
        InitializeComponent()

        'Als dit scherm gesloten wordt, gewoon terug open zetten
        AddHandler MyBase.FormClosing, Sub(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
                                           e.Cancel = True
                                       End Sub

        Me.Icon = Drawing.Icon.FromHandle(My.Resources.BitmapResource.asterisk_orange.GetHicon)
    End Sub

    Public Sub ShowConflict(ByVal e As ConversionConflictEventArgs)
        ' The child controls are all made visible too, so the notice shows in full.
        PanVersionConflict.Visible = True
        LblDescription.Visible = True
        LblHeader.Visible = True
        PicImage.Visible = True

        If e.AddressbookOutdated = False Then
            LblDescription.Text = My.Resources.CommonLanguage.OpenAddressbookVersionToNew
        Else
            LblDescription.Text = My.Resources.CommonLanguage.OpenAddressbookVersionToOld
        End If
    End Sub

    Public Sub ResetConflict()
        ' Only the container is hidden; its children keep Visible True, and ShowConflict sets them
        ' again anyway.
        PanVersionConflict.Visible = False
    End Sub

End Class
End Namespace
