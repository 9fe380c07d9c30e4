' Copies the address book's administrator, description, email, name, phone and logo from the
' settings configuration into this control's boxes and picture whenever LoadSummary is called.
Namespace UserControls
Public Class AddressBookHome

#Region "Methods"
    ''' <summary>
    ''' Reads the settings afresh on each call, so calling it again after they change refreshes the
    ''' display.
    ''' </summary>
    Public Sub LoadSummary()
        TxtAdministrator.Text = MelraLin.BLL.Settings.Configuration.AddressbookAdministrator
        TxtDescription.Text = MelraLin.BLL.Settings.Configuration.AddressbookDescription
        TxtEmail.Text = MelraLin.BLL.Settings.Configuration.AddressbookEmail
        TxtName.Text = MelraLin.BLL.Settings.Configuration.AddressbookName
        TxtPhone.Text = MelraLin.BLL.Settings.Configuration.AddressbookPhone
        PicLogo.Image = MelraLin.BLL.Settings.Configuration.AddressbookLogo

    End Sub

#End Region
End Class
End Namespace
