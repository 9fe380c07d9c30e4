' Shows an Address as an embedded Google Maps page inside a web browser control, with toolbar
' actions to reload the map or open it outside the application. Assigning Address raises
' AddressChanged, and LoadMap handles that event. It builds a maps query from the address parts
' and writes a small HTML page with an iframe into CntWebBrowser. A null address only disables the
' toolbar. The open-in-browser action passes the address to a static map helper and asks for
' confirmation when that helper reports too little data.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Components.GoogleMaps
Imports System.Text

Namespace UserControls
Public Class LocationControl

#Region " Events "
    Event AddressChanged(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#Region " Properties "
    Private WithEvents _address As Address
    Public Property Address() As Address
        Get
            Return _address
        End Get
        Set(ByVal value As Address)
            _address = value
            OnAddressChanged()
        End Set
    End Property
    Public ReadOnly Property ToolStripItems() As ToolStripItemCollection
        Get
            Return TlbLocation.Items
        End Get
    End Property
#End Region

#Region " Methods "
    Sub OnAddressChanged()
        RaiseEvent AddressChanged(Me, New EventArgs)
    End Sub
    Sub LoadMap() Handles Me.AddressChanged
        If _address IsNot Nothing Then
            TlbLocation.Enabled = True
            Dim sUrl As New StringBuilder()
            sUrl.Append("https://maps.google.com/maps?width=1000")
            sUrl.Append("&height=600")
            sUrl.Append("&hl=nl&q=")
            sUrl.Append(CreateAddressString(_address))
            sUrl.Append("&t=&z=14&ie=UTF8&iwloc=B&output=embed")
            Dim sUrlString As String = sUrl.ToString
            ' The iframe size comes from the browser's size at this moment minus 20 pixels. The
            ' map therefore does not follow later resizes until LoadMap runs again, for instance
            ' through the refresh button.
            CntWebBrowser.DocumentText = "" & vbCrLf & _
                "<html>" & vbCrLf & _
                "    <meta http-equiv=""X-UA-Compatible"" content=""IE=edge""/>" & vbCrLf & _
                "    <iframe style=""display:block"" frameBorder=""0"" width=""" & (CntWebBrowser.Width - 20).ToString & """ height=""" & (CntWebBrowser.Height - 20).ToString & """   src=""" & sUrlString & """></iframe>" & vbCrLf & _
                "</html>"
        Else
            ' Whatever document was loaded before stays in the browser.
            TlbLocation.Enabled = False
        End If
    End Sub
    Private Function CreateAddressString(ByVal adr As Address) As String
        Dim _adrString As New StringBuilder()
        ' In VB, comparing a String with Nothing also matches an empty string, so both null and
        ' empty parts are skipped. Each part is percent-escaped and its spaces become '+'. Street,
        ' number and postal each get a trailing comma, so Street "Main St", Number "5", City
        ' "Gent" gives "Main+St,5,Gent".
        If adr.Street <> Nothing Then _adrString.Append(System.Uri.EscapeDataString(adr.Street.Trim).Replace("%20", "+") & ",")
        If adr.Number <> Nothing Then _adrString.Append(System.Uri.EscapeDataString(adr.Number.Trim).Replace("%20", "+") & ",")
        If adr.Postal <> Nothing Then _adrString.Append(System.Uri.EscapeDataString(adr.Postal.Trim).Replace("%20", "+") & ",")
        If adr.City <> Nothing Then _adrString.Append(System.Uri.EscapeDataString(adr.City.Trim).Replace("%20", "+"))
        Return _adrString.ToString
    End Function
#End Region

#Region " Event handling "
    Private Sub TlbLocationRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles TlbLocationRefresh.Click
        LoadMap()
    End Sub
    Private Sub TlbLocationOpenInBrowser_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles TlbLocationOpenInBrowser.Click

        Dim _map As New GoogleMaps.StaticMap.Map
        Dim _extUrl As New MelraLin.UI.Common.Extern.URL(True)
        _map.Address = Me.Address

        ' OrElse shows the warning only when HasEnoughData is False, and the URL is then opened
        ' only if the user answers Yes.
        If _map.HasEnoughData OrElse MessageBox.Show(My.Resources.CommonLanguage.MapsNotEnoughtDataWarning, My.Resources.CommonLanguage.MessageBoxInformation, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

            _extUrl.externUrl(_map.GetWebsiteURL())


        End If
    End Sub

    Private Sub ExtendedOpenExternalInternetWindow(ByRef ppDisp As Object, ByRef Cancel As Boolean, ByVal dwFlags As UInteger, ByVal bstrUrlContext As String, ByVal bstrUrl As String)
        ' Cancels the browser's own new window and opens bstrUrl through the external URL helper
        ' instead.
        Cancel = True
        Dim _extUrl As New MelraLin.UI.Common.Extern.URL(True)
        _extUrl.externUrl(bstrUrl)
    End Sub

    Private Sub LocationControl_Disposed(ByVal sender As Object, ByVal e As EventArgs) _
        Handles MyBase.Disposed
        CntWebBrowser.Dispose()
        ' After the browser is disposed, this waits for pending finalizers and then forces a full
        ' collection.
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub
#End Region

End Class
End Namespace
