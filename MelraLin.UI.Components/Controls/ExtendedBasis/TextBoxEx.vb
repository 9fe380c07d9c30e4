' A text box that shows a cue text through CueTextProvider, exposed as a localizable designer
' property.
Imports System.ComponentModel
Imports MelraLin.UI.Components.Controls.Win32

Namespace Controls.ExtendedBasis
    Public Class TextBoxEx

        Inherits TextBox
        Private _cueText As String


        ''' <summary>
        ''' UserPaint is on only around the OnTextChanged call and off again afterwards, so the
        ''' finished control keeps native rendering with the buffering styles set.
        ''' </summary>
        Public Sub New()
            SetStyle(ControlStyles.DoubleBuffer, True)
            SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            SetStyle(ControlStyles.UserPaint, True)
            OnTextChanged(New EventArgs)
            SetStyle(ControlStyles.UserPaint, False)

        End Sub
        <Browsable(True), Localizable(True), Category("Appearance"), Description("Shows a cue text (light grey)")> _
        Public Property CueText As String
            Get
                Return _cueText
            End Get
            Set(value As String)
                _cueText = value
                CueTextProvider.SetCueText(Me, _cueText)
            End Set
        End Property

    End Class
End Namespace
