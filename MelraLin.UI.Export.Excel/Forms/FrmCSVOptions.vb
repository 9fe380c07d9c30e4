Namespace Forms
Public Class FrmCSVOptions

#Region " Private Attributes "

    ''' <summary>
    ''' The CSV Delimiter
    ''' </summary>
    Private _Delimiter As String = ";"

#End Region

#Region " Constructors "

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.TxtDelimiter.Text = Me.Delimiter

        ' Delimiter tracks every keystroke, even when the dialog is later cancelled, so callers
        ' should check DialogResult first; an empty box yields an empty string.
        AddHandler Me.TxtDelimiter.TextChanged, New EventHandler(Sub(s, e) Me.Delimiter = Me.TxtDelimiter.Text)
        AddHandler Me.BtnOk.Click, New EventHandler(Sub() Me.DialogResult = Windows.Forms.DialogResult.OK)
        AddHandler Me.BtnCancel.Click, New EventHandler(Sub() Me.DialogResult = Windows.Forms.DialogResult.Cancel)

    End Sub

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' The CSV Delimiter
    ''' </summary>
    Public Property Delimiter As String
        Get
            Return Me._Delimiter
        End Get
        Set(ByVal value As String)
            ' No validation here, so any length or empty value is kept.
            Me._Delimiter = value
        End Set
    End Property

#End Region

End Class
End Namespace
