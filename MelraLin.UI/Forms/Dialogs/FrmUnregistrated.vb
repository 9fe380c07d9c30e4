Option Strict On

Imports MelraLin.UI.Common
Imports System.ComponentModel

Namespace Forms.Dialogs

Public Class FrmUnregistrated


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add handles to all buttons.
        AddHandler BtnRandom1.Click, AddressOf ButtonPress
        AddHandler BtnRandom2.Click, AddressOf ButtonPress
        AddHandler BtnRandom3.Click, AddressOf ButtonPress

        ' KeyPreview, set in the designer, lets digit keys reach this handler while a button has
        ' focus.
        AddHandler Me.KeyDown, AddressOf KeyboardKeyDown

        AddHandler LnkAppWebsite.LinkClicked, Sub() MelraLin.UI.Common.Extern.Launcher.Open("http://www.contactbook.example")
        AddHandler LnkRegistrationForm.LinkClicked, Sub() MelraLin.UI.Common.Extern.Launcher.Open("http://www.contactbook.example")

        'Add a random number generator.
        Dim randomNumber As New Random(Now.Second)
        ' Next excludes its upper bound, so the number is 1, 2 or 3, matching the button Tags and
        ' keys handled below.
        numberToPress = randomNumber.Next(1, 4)

        'Display the random number button.
        LblButtonToPress.Text = String.Format(LblButtonToPress.Text, numberToPress)

        'Focus on the middle button.
        BtnRandom2.Focus()

    End Sub

    Private Sub KeyboardKeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs)

        ' Zero marks any other key, which is ignored rather than failing.
        Dim pressedNumber As Integer = 0

        Select Case e.KeyCode
            Case Keys.D1, Keys.NumPad1
                pressedNumber = 1
            Case Keys.D2, Keys.NumPad2
                pressedNumber = 2
            Case Keys.D3, Keys.NumPad3
                pressedNumber = 3
        End Select

        If pressedNumber <> 0 Then
            ValidateNumber(pressedNumber)
        End If

    End Sub

    Private Sub ButtonPress(sender As System.Object, e As System.EventArgs)
        ValidateNumber(CInt(DirectCast(sender, Button).Tag))
    End Sub
    ''' <summary>
    ''' Private class variable to contain the random number.
    ''' </summary>
    ''' <remarks></remarks>
    Private numberToPress As Integer
    ''' <summary>
    ''' Verifies if the pressed number is valid.
    ''' </summary>
    ''' <param name="pressedNumber">The pressed button nr.</param>
    ''' <remarks></remarks>
    Private Sub ValidateNumber(ByVal pressedNumber As Integer)

        ' A wrong number ends the whole process with End; the right one closes only this dialog.
        If pressedNumber = Me.numberToPress Then

            Me.Close()
        Else
            End

        End If

    End Sub
End Class
End Namespace
