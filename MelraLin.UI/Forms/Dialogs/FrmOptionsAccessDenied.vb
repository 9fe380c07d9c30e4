' Shows a dialog when the options file cannot be used, and lets the user retry, open the data
' folder, read help or quit. The constructor picks the message from the permission result. Each
' button sets DialogResult before closing. The Closing handler then ends the whole application for
' every result except Retry.
Imports System.Windows.Forms
Imports MelraLin.UI.Forms.Bases
Imports System.ComponentModel
Imports MelraLin.UI.Common.Extern
Imports MelraLin.UI.Common.Helpers

Namespace Forms.Dialogs
    Public Class FrmOptionsAccessDenied

        Dim numberToPress As Integer
        Public Sub New(ByVal result As MelraLin.UI.Common.Helpers.FileAccessHelper.FilePermissionsResult)
            InitializeComponent()
            ' Only the in-use result gets its own message; every other result falls through to the
            ' access-denied text.
            Select Case result
                Case FileAccessHelper.FilePermissionsResult.FileInUseByOtherProcess
                    LblDescription.Text = My.Resources.CommonLanguage.MessageOptionFIleProcessInUse
                Case Else
                    LblDescription.Text = My.Resources.CommonLanguage.MessageOptioneFileAccessDenied
            End Select
        End Sub


        Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpenDataDir.Click
            MelraLin.UI.Common.Extern.Launcher.Open(My.Application.DataDir)
        End Sub

        Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
            Me.DialogResult = DialogResult.Abort
            Me.Close()
        End Sub


        Private Sub BtnRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRetry.Click
            Me.DialogResult = DialogResult.Retry
            Me.Close()
        End Sub

        ''' <summary>
        ''' End stops the process, so closing through BtnClose or the window's close box never
        ''' returns to the caller; only Retry lets the dialog return.
        ''' </summary>
        Private Sub FrmOptionsReadOnly_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
            If Me.DialogResult <> DialogResult.Retry Then
                End
            End If
        End Sub

        Private Sub LnkHelpReadOnly_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkHelpReadOnly.LinkClicked
            Dim continueUrl As String = "http://documentatie7.example/"
            Dim externUrl As New URL(True) 'degene die bezig is heeft werkbalk niet

            externUrl.externUrl(continueUrl)
        End Sub
    End Class
End Namespace
