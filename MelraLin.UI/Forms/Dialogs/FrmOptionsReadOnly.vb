' Dialog that lets the user open the data directory in the shell, open online help, retry or quit.
' The Closing handler reads DialogResult, so each button sets it before calling Close, and any
' result but Retry ends the process with End.
Option Strict On

Imports MelraLin.UI.Common
Imports System.ComponentModel

Namespace Forms.Dialogs

Public Class FrmOptionsReadOnly

    Private numberToPress As Integer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOpenDataDir.Click

        'Start windows explorer, and then select the data directory.
        MelraLin.UI.Common.Extern.Launcher.Open(My.Application.DataDir)

    End Sub

    Private Sub BtnClose_Click(sender As System.Object, e As System.EventArgs) Handles BtnClose.Click
        ' Abort makes the Closing handler end the application.
        Me.DialogResult = DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub BtnRetry_Click(sender As System.Object, e As System.EventArgs) Handles BtnRetry.Click
        ' Retry is the only result that lets the dialog close without ending the process.
        Me.DialogResult = DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also runs for the title-bar close, where DialogResult is not Retry, so that too ends the
    ''' process.
    ''' </summary>
    Private Sub FrmOptionsReadOnly_Closing(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If DialogResult <> Windows.Forms.DialogResult.Retry Then
            End
        End If
    End Sub

    Private Sub LnkHelpReadOnly_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkHelpReadOnly.LinkClicked

        Dim externUrl As New Common.Extern.URL(True)
        externUrl.externUrl("http://docs7.contactbook.example/")

    End Sub
End Class
End Namespace
