' Edits one Address object in place. Assigning the Address property raises AddressChanged, and
' this control handles that event itself through LoadAddress, which copies each field into the
' text boxes and the country combo. After that, each control's change handler writes its value
' straight back into the same object, so the caller sees edits without a save step. These handlers
' expect a non-null Address to have been assigned first.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Components.Controls.ExtendedBasis

Namespace UserControls.Edit
Public Class AddressEditor

#Region "Events"
    Public Event AddressChanged(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Raising the event runs LoadAddress, because that method handles AddressChanged on this
    ''' control.
    ''' </summary>
    Public Sub OnAddressChanged()
        RaiseEvent AddressChanged(Me, New EventArgs)
    End Sub
#End Region

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TxtPostal.CharacterCasing = CharacterCasing.Upper
    End Sub

#Region "Fields"
    Private _address As Address
#End Region

#Region "Properties"
    Public Property Address As Address
        Get
            Return _address
        End Get
        Set(value As Address)
            ' The event is raised even when the new value is Nothing or the same object, so
            ' reassigning the current Address reloads the controls.
            _address = value

            OnAddressChanged()
        End Set
    End Property
#End Region

#Region "Methods"
    Public Sub LoadAddress() Handles Me.AddressChanged
        ' With no Address, the controls keep whatever they showed before.
        If _address Is Nothing Then Exit Sub

        ' Each assignment that changes a control's text fires that control's change handler, which
        ' writes the value back into _address.
        TxtNumber.Text = _address.Number
        TxtStreet.Text = _address.Street
        TxtPostal.Text = _address.Postal
        TxtCity.Text = _address.City
        CmbCountry.SetCountryByCode(_address.Country)
        TxtRegion.Text = _address.Region
        TxtPostOffice.Text = _address.PostOffice
        TxtAdditionalInfo.Text = _address.AdditionalInfo
    End Sub

#End Region

    ''' <summary>
    ''' Every change goes into the bound object at once, and the control keeps no copy to roll back
    ''' to.
    ''' </summary>
    Private Sub TxtStreet_TextChanged(sender As Object, e As EventArgs) Handles TxtStreet.TextChanged
        _address.Street = TxtStreet.Text
    End Sub

    Private Sub TxtNumber_TextChanged(sender As Object, e As EventArgs) Handles TxtNumber.TextChanged
        _address.Number = TxtNumber.Text
    End Sub

    Private Sub TxtPostal_TextChanged(sender As Object, e As EventArgs) Handles TxtPostal.TextChanged
        _address.Postal = TxtPostal.Text
    End Sub

    Private Sub TxtCity_TextChanged(sender As Object, e As EventArgs) Handles TxtCity.TextChanged
        _address.City = TxtCity.Text
    End Sub

    Private Sub TxtRegion_TextChanged(sender As Object, e As EventArgs) Handles TxtRegion.TextChanged
        _address.Region = TxtRegion.Text
    End Sub

    Private Sub TxtPostOffice_TextChanged(sender As Object, e As EventArgs) Handles TxtPostOffice.TextChanged
        _address.PostOffice = TxtPostOffice.Text
    End Sub

    Private Sub CmbCountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCountry.SelectedIndexChanged
        ' Country is read back through the combo's code accessor, mirroring LoadAddress, which
        ' sets it with SetCountryByCode.
        _address.Country = CmbCountry.GetSelectedCountryCode()
    End Sub

    Private Sub TxtAdditionalInfo_TextChanged(sender As Object, e As EventArgs) Handles TxtAdditionalInfo.TextChanged
        _address.AdditionalInfo = TxtAdditionalInfo.Text
    End Sub
End Class
End Namespace
