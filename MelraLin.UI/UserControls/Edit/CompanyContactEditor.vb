' Shows a Company's phone, fax and website in text boxes and passes the Company to an emails
' control. Assigning Company raises CompanyChanged, which LoadCompany handles to fill the fields,
' and text box edits write straight back to that Company.
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Events


Namespace UserControls.Edit
Public Class CompanyContactEditor

#Region "Declarations"

    Private _company As Company

#End Region

#Region "Constructors"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Properties"

    Public Property Company As Company
        Get
            Return _company
        End Get
        Set(ByVal value As Company)
            _company = value
            ' Every assignment raises the event and reloads the fields, even when the same object
            ' is assigned again.
            OnCompanyChanged()
        End Set
    End Property


#End Region

#Region "Events"

    Public Event CompanyChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event EditEmailButtonClicked(ByVal sender As Object, ByVal e As EmailEventArgs)

    Public Sub OnCompanyChanged()
        RaiseEvent CompanyChanged(Me, New EventArgs())
    End Sub

#End Region

#Region "Methods"
    ''' <summary>
    ''' Wraps the email in EmailEventArgs so subscribers receive the entity to edit.
    ''' </summary>
    Public Sub OnEditEmailButtonClicked(ByVal ent As Email)
        RaiseEvent EditEmailButtonClicked(Me, New EmailEventArgs(ent))
    End Sub

    Public Sub LoadCompany() Handles Me.CompanyChanged
        ' When Company is set to Nothing, loading is skipped and the fields keep the previous
        ' company's values.
        If _company IsNot Nothing Then
            CntEmails.Entity = Me.Company
            ' Each of these assignments fires the matching TextChanged handler, which writes the
            ' same value back to Company.
            TxtFax.Text = Company.Fax
            TxtPhone.Text = Company.Phone
            TxtWebsite.Text = Company.Website
        End If
    End Sub

#End Region

#Region "EventHandlings"

    Private Sub TxtPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPhone.TextChanged
        ' These handlers use Company without a check, so Company must be set before any text
        ' changes.
        Company.Phone = TxtPhone.Text
    End Sub

    Private Sub TxtFax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFax.TextChanged
        Company.Fax = TxtFax.Text
    End Sub

    Private Sub TxtWebsite_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtWebsite.TextChanged
        Company.Website = TxtWebsite.Text
    End Sub


#End Region

End Class
End Namespace
