' Rebuilds a list of addresses on each opening, default first and separated from the rest, and
' opens a clicked address as a map web page. Addresses with too little data get a warning icon
' and, when clicked, a Yes/No prompt before the page opens.
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Interfaces

Namespace Controls.ContextMenus
Public Class ContextMenuLocalize
    Inherits Windows.Forms.ContextMenuStrip

#Region "Constructor"
    Sub New()
        'Initialize the control
        Me.Text = "Localize"
        ' Placeholder so the strip is not empty before the first Opening, which clears and
        ' rebuilds all items.
        Me.Items.Add(New ToolStripMenuItem())
    End Sub
#End Region

#Region "Public properties"
    Property Addresses As IAddressable
#End Region

#Region "Share Event Handlers"
    Private Sub OnDropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Opening
        If Addresses Is Nothing Then Throw New NullReferenceException("Addresses can not be nothing")
        Me.Items.Clear()

        ' Deferred query excluding the default; evaluated by Any and again by the loop.
        Dim list = From adr In Addresses.Addresses Where adr <> Addresses.DefaultAddress

        'Set default
        If Addresses.DefaultAddress IsNot Nothing Then
            AddItem(Addresses.DefaultAddress)
            If list.Any Then
                Me.Items.Add(New ToolStripSeparator())
            End If
        End If

        'Set additionals
        For Each ent In list
            AddItem(ent)
        Next

        ' Shown only when there is no default and the address list is empty.
        If (Addresses.DefaultAddress Is Nothing) And (Addresses.Addresses.Count = 0) Then
            Dim befItem As New ToolStripMenuItem(My.Resources.CommonLanguage.MapsNoAvailable, Nothing)
            befItem.Font = New Font(befItem.Font, FontStyle.Italic)
            Me.Items.Add(befItem)
        End If
    End Sub

    Private Sub AddItem(ByVal ent As Address)
        Dim itm As New ToolStripMenuItem(ent.ToString(), Nothing, AddressOf OnItemClick)
        ' The icon tells in advance whether the map has enough data for this address.
        If GoogleMaps.StaticMap.Map.HasEnoughData(ent) Then
            itm.Image = My.Resources.BitmapResources.map
        Else
            itm.Image = My.Resources.BitmapResources.map_error
        End If
        itm.Tag = ent
        itm.ToolTipText = ent.ToString()
        Me.Items.Add(itm)
    End Sub

    Private Sub OnItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim map As New GoogleMaps.StaticMap.Map
        Dim extern As New Common.Extern.URL(True)
        map.Address = CType(CType(sender, ToolStripMenuItem).Tag, Address)
        ' OrElse skips the prompt when the data is sufficient; otherwise the page opens only on
        ' Yes.
        If map.HasEnoughData OrElse MessageBox.Show(My.Resources.CommonLanguage.MapsNotEnoughtDataWarning, My.Resources.CommonLanguage.MessageBoxInformation, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            extern.externUrl(map.GetWebsiteURL())
        End If
    End Sub
#End Region
End Class
End Namespace
