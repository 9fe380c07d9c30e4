Imports MelraLin.Domain.Entities

Namespace UserControls.Edit
Public Class EmailEditor

    Public Event EmailChanged(sender As Object, e As EventArgs)

    Private _email As Email

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Get or set the email that need to be edited
    ''' </summary>
    Public Property Email() As Email
        Get
            Return _email
        End Get
        Set(ByVal value As Email)
            ' Assigning raises EmailChanged, which LoadEmail handles, so every assignment, even of
            ' the same email, refills the text boxes.
            _email = value
            OnEmailChanged()
        End Set
    End Property

    Public Sub OnEmailChanged()
        RaiseEvent EmailChanged(Me, New EventArgs())
    End Sub

    ''' <summary>
    ''' Load the email properties
    ''' </summary>
    Public Sub LoadEmail() Handles Me.EmailChanged
        ' Assigning Nothing leaves the boxes showing the previous email's text.
        If (Not _email Is Nothing) Then
            TxtDescription.Text = _email.Description
            TxtEmail.Text = _email.Email
        End If
    End Sub

    Private Sub TxtEmail_TextChanged(sender As Object, e As EventArgs) Handles TxtEmail.TextChanged
        ' Each edit is written straight into the assigned email.
        Email.Email = TxtEmail.Text
    End Sub

    Private Sub TxtDescription_TextChanged(sender As Object, e As EventArgs) Handles TxtDescription.TextChanged
        Email.Description = TxtDescription.Text
    End Sub

End Class
End Namespace
