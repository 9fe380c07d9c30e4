' Shows and edits the addresses of an addressable entity inside a user control, with toolbar
' buttons to create, edit, attach existing, remove and mark a default address. Assigning Entity
' raises EntityChanged. That event and the CollectionChanged event of the entity's address
' collection both run LoadAddresses, which refills the list. Clicks in the list set a private
' selection, and the selection enables or disables the toolbar buttons. All edits go straight to
' the entity's Addresses collection and its DefaultAddress.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Components.Forms.Search
Imports MelraLin.Domain.Extensions
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Interfaces
Imports MelraLin.UI.Components.Events
Imports MelraLin.Domain.Membership
Imports MelraLin.UI.Forms.Entities

Namespace UserControls.Managers
Public Class AddressManager
    ''' <summary>
    ''' Raised by the SelectedAddress setter so the toolbar buttons follow the current selection.
    ''' </summary>
    Private Event SelectedAddressChanged(sender As Object, e As EventArgs)
    Public Event EntityChanged(sender As Object, e As EventArgs)

    Private _selectedAddress As Address
    Private _entity As IAddressable
    ''' <summary>
    ''' Declared WithEvents, so each new collection assigned here gets its CollectionChanged event
    ''' wired to LoadAddresses.
    ''' </summary>
    Private WithEvents Addresses As IEntityCollection(Of Address)

    Public Sub New()
        Me.InitializeComponent()
        LstAddress.AddColumn(EntityColumns.Address_Is_Used)
        LstAddress.AddColumn(EntityColumns.Address_Street, 150, True)
        LstAddress.AddColumn(EntityColumns.Address_Number, 75, True)
        LstAddress.AddColumn(EntityColumns.Address_Postal, 100, True)
        LstAddress.AddColumn(EntityColumns.Address_City, 125, True, True)
        LstAddress.AddColumn(EntityColumns.Address_Region, 125, True)
        LstAddress.AddColumn(EntityColumns.Address_Country, 125, True)
        LstAddress.AddColumn(EntityColumns.Address_AdditionalInfo, 175, True)
        LstAddress.LoadColumns()
    End Sub

    Public Property Entity As IAddressable
        Get
            Return _entity
        End Get
        Set(value As IAddressable)
            _entity = value
            ' On Nothing the event still fires, but LoadAddresses does nothing because _entity is
            ' Nothing.
            If value IsNot Nothing Then
                Addresses = _entity.Addresses
            End If
            OnEntityChanged()
        End Set
    End Property

    Private Property SelectedAddress As Address
        Get
            Return _selectedAddress
        End Get
        Set(ByVal value As Address)
            _selectedAddress = value
            OnSelectedAddressChanged()
        End Set
    End Property

    Public Sub OnEntityChanged()
        RaiseEvent EntityChanged(Me, New EventArgs)
    End Sub

    Public Sub OnSelectedAddressChanged()
        RaiseEvent SelectedAddressChanged(Me, New EventArgs)
    End Sub

    Private Sub CheckDefault()
        ' Uses And, not AndAlso, so both sides are always evaluated. With no default and three
        ' addresses, the first address becomes the default.
        If Entity.DefaultAddress Is Nothing And Entity.Addresses.Count <> 0 Then
            Entity.DefaultAddress = Entity.Addresses.First
        End If
    End Sub

    Private Sub SearchEntity()
        ' The search dialog's SelectedEntity is read only when the dialog returns OK.
        Dim frm As New FrmAddressSearch
        frm.ShowDialog()
        If frm.DialogResult = DialogResult.OK Then
            Entity.Addresses.AddIfNotExists(frm.SelectedEntity)
        End If
        ' Forms shown with ShowDialog are not disposed on close, so the form is disposed here.
        frm.Dispose()
    End Sub

    Public Sub AddEntity()
        OpenEntity(Nothing)
    End Sub

    Private Sub OpenEntity(ent As Address)
        ' A Nothing argument opens the dialog on a new, empty Address.
        If ent Is Nothing Then
            ent = New Address
        End If
        Dim FrmEnt As New FrmAddress(ent)
        ' On save the address is added unless it is already present, and the list is reloaded
        ' explicitly.
        AddHandler FrmEnt.EntitySaved, Sub()
                                           Entity.Addresses.AddIfNotExists(FrmEnt.Address)
                                           LoadAddresses()
                                       End Sub
        ' The address is taken out of the entity's collection before the dialog deletes it.
        AddHandler FrmEnt.EntityBeforeDelete, Sub() Entity.Addresses.Remove(FrmEnt.Address)
        FrmEnt.ShowDialog()
        FrmEnt.Dispose()
    End Sub

    ''' <summary>
    ''' Runs when the entity is assigned and whenever its collection changes; it is skipped while no
    ''' entity is set.
    ''' </summary>
    Public Sub LoadAddresses() Handles Me.EntityChanged, Addresses.CollectionChanged
        If _entity IsNot Nothing Then
            CheckDefault()
            ' The default is passed in before LoadEntities so the reload uses the current default.
            LstAddress.DefaultAddress = Entity.DefaultAddress
            LstAddress.Entities = Entity.Addresses
            LstAddress.LoadEntities()
            ' Remove All is enabled only while there is at least one address.
            TlbAddressRemoveAll.Enabled = Entity.Addresses.Count <> 0
        End If
    End Sub

    Private Sub TlbAddressRemoveAll_Click(sender As Object, e As EventArgs) Handles TlbAddressRemoveAll.Click
        Entity.Addresses.Clear()
        ' The default is cleared too, because its address is no longer in the collection.
        Entity.DefaultAddress = Nothing
        SelectedAddress = Nothing
    End Sub

    Private Sub TlbAddressRemove_Click(sender As Object, e As EventArgs) Handles TlbAddressRemove.Click
        ' Removing reloads the list, which clears its selection and may pick a new default.
        Dim selected As IList(Of Address) = LstAddress.GetSelectedEntities
        Entity.Addresses.RemoveRange(selected)
        ' For example, removing A from A, B, C when A was the default clears the default. The
        ' reload then makes B the new default through CheckDefault.
        If selected.Contains(Entity.DefaultAddress) Then
            Entity.DefaultAddress = Nothing
            LoadAddresses()
        End If
        ' The removed rows cannot stay selected, so the selection is reset and the buttons that
        ' need it are disabled.
        SelectedAddress = Nothing
    End Sub

    Private Sub TlbAddressEdit_Click(sender As Object, e As EventArgs) Handles TlbAddressEdit.Click
        If SelectedAddress IsNot Nothing Then
            OpenEntity(SelectedAddress)
        End If
    End Sub

    Private Sub TlbAddressNew_Click(sender As Object, e As EventArgs) Handles TlbAddressNew.Click
        OpenEntity(Nothing)
    End Sub

    Private Sub TlbAddressAddExisting_Click(sender As Object, e As EventArgs) Handles TlbAddressAddExisting.Click
        SearchEntity()
    End Sub

#Region "SELECTEDADDRESS"

    Private Sub AddressManager_SelectedAddressChanged(sender As Object, e As EventArgs) Handles Me.SelectedAddressChanged
        ' Edit, Remove and Set Default all need a selected address.
        TlbAddressEdit.Enabled = SelectedAddress IsNot Nothing
        TlbAddressRemove.Enabled = SelectedAddress IsNot Nothing
        TlbAddressSetDefault.Enabled = SelectedAddress IsNot Nothing
    End Sub

    Private Sub LstAddress_EntityBaseClicked(sender As Object, e As CellMouseObjectEventArgs(Of Address)) Handles LstAddress.EntityClicked
        SelectedAddress = e.Object
    End Sub

    Private Sub LstAddress_EntityBaseDoubleClicked(sender As Object, e As CellMouseObjectEventArgs(Of Address)) Handles LstAddress.EntityDoubleClicked
        ' Uses SelectedAddress, not e.Object. If SelectedAddress is Nothing, OpenEntity creates a
        ' new address instead.
        OpenEntity(SelectedAddress)
    End Sub

#End Region

    Private Sub TlbAddressIsDefault_Click(sender As Object, e As EventArgs) Handles TlbAddressSetDefault.Click
        If SelectedAddress IsNot Nothing Then
            Entity.DefaultAddress = SelectedAddress
            ' The list is reloaded so it shows the new default.
            LoadAddresses()
        End If
    End Sub

End Class
End Namespace
