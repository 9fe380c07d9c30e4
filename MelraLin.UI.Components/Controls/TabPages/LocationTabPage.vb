' Hosts a LocationControl that fills the tab page and shows the default address of an
' IAddressable. When edit controls are requested, a pencil button and a separator are inserted at
' the front of the control's own toolbar. Clicking the button raises EditCommentClicked. Refresh
' redraws the map through LoadMap.
Imports MelraLin.Domain.Interfaces

Namespace Controls.TabPages
Public Class LocationTabPage
    Inherits TabPage

    Private TlbCommentOpenProperties As System.Windows.Forms.ToolStripButton

    Private CntLocation As UserControls.LocationControl
    Private _address As IAddressable


    Public Event EditCommentClicked(ByVal sender As Object, ByVal e As EventArgs)
    Public Sub New(ByVal showEditControls As Boolean)
        MyBase.New()

        CntLocation = New UserControls.LocationControl
        CntLocation.Parent = Me
        CntLocation.Dock = DockStyle.Fill


        TlbCommentOpenProperties = New System.Windows.Forms.ToolStripButton(Nothing, My.Resources.BitmapResources.pencil, AddressOf OnEditCommentClicked)
        TlbCommentOpenProperties.ToolTipText = My.Resources.CommonLanguage.TabPageEditButton
        ' Both inserts use index 0, so the order is reversed on screen: the pencil button comes
        ' first, then the separator, then the control's existing items.
        If showEditControls Then
            CntLocation.ToolStripItems.Insert(0, New ToolStripSeparator)
            CntLocation.ToolStripItems.Insert(0, TlbCommentOpenProperties)

        End If

    End Sub


    ''' <summary>
    ''' The setter reads value.DefaultAddress straight away, so assigning Nothing throws; only the
    ''' default address reaches the map.
    ''' </summary>
    Public Property Address() As IAddressable
        Get
            Return _address
        End Get
        Set(ByVal value As IAddressable)
            _address = value
            CntLocation.Address = _address.DefaultAddress
        End Set
    End Property

    Private Sub OnEditCommentClicked()
        RaiseEvent EditCommentClicked(Me, New EventArgs())
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        ' Reloads the map for whatever address was last assigned.
        CntLocation.LoadMap()
    End Sub
    Private Sub OnEditCommentClicked(ByVal sender As System.Object, ByVal e As EventArgs)
        OnEditCommentClicked()
    End Sub
End Class
End Namespace
