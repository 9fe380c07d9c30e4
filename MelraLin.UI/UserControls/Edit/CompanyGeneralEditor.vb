' Binds one Company object to the editor's text boxes and favourite checkbox in both directions.
' Assigning Company raises CompanyChanged, which this control handles itself in LoadCompany to
' copy the values into the controls. Each control's change handler then writes its value straight
' back to the same object, so edits apply to it at once, with no separate save step.
Imports MelraLin.Domain.Entities

Namespace UserControls.Edit
Public Class CompanyGeneralEditor

    Public Event CompanyChanged(sender As Object, e As EventArgs)
    Private _company As Company

    Public Sub New()

        ' Der Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub


    Public Property Company() As Company
        Get
            Return _company
        End Get
        Set(ByVal value As Company)
            _company = value
            OnCompanyChanged()
        End Set
    End Property

    Public Sub OnCompanyChanged()

        RaiseEvent CompanyChanged(Me, New EventArgs())

    End Sub


    ''' <summary>
    ''' When the company is Nothing, filling is skipped and the controls keep their previous values.
    ''' Filling them fires the change handlers below, which write the same values back.
    ''' </summary>
    Public Sub LoadCompany() Handles Me.CompanyChanged

        If Not _company Is Nothing Then

            TxtName.Text = Company.Name
            TxtBranche.Text = Company.Branche
            TxtDescription.Text = Company.Description
            ChkIsFavorite.Checked = Company.IsFavorite

        End If

    End Sub

    Private Sub TxtName_TextChanged(sender As Object, e As EventArgs) Handles TxtName.TextChanged
        Company.Name = TxtName.Text
    End Sub

    Private Sub TxtBranche_TextChanged(sender As Object, e As EventArgs) Handles TxtBranche.TextChanged
        Company.Branche = TxtBranche.Text
    End Sub

    Private Sub TxtDescription_TextChanged(sender As Object, e As EventArgs) Handles TxtDescription.TextChanged
        Company.Description = TxtDescription.Text
    End Sub

    Private Sub ChkIsFavorite_CheckedChanged(sender As Object, e As EventArgs) Handles ChkIsFavorite.CheckedChanged
        Company.IsFavorite = ChkIsFavorite.Checked
    End Sub

End Class
End Namespace
