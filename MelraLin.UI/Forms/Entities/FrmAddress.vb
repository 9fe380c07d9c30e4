' Edits one Address in a form derived from FrmEntity, overriding its save, new, clone, delete,
' refresh and load hooks with Address-specific work through AddressManager. The constructor,
' NewEntity and CloneEntity all finish in LoadEntity, which hands the same Address instance to the
' summary tab, the address editor and the map control. The map is only drawn when its tab is
' selected.
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Managers
Imports MelraLin.BLL.Extensions

Namespace Forms.Entities
Public Class FrmAddress
    Inherits FrmEntity

#Region " Constructor "

    Public Sub New()
        Me.New(New Address)
    End Sub

    ''' <summary>
    ''' The form works on the result of Clone, not on the passed entity; a Nothing result becomes a
    ''' blank Address plus a message, so LoadEntity never receives Nothing.
    ''' </summary>
    Public Sub New(ByVal ent As Address)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add control specific properties
        Me.StaEntityBaseTimesUsed = New System.Windows.Forms.ToolStripStatusLabel("(0)", My.Resources.BitmapResource.connect)
        StatusStripItems.Insert(1, Me.StaEntityBaseTimesUsed)


        Address = ent.Clone(New AddressManager)

        If Address Is Nothing Then
            Address = New Address
            ShowNoLongerExistsMessage()
        End If

        LoadEntity()
    End Sub


#End Region

#Region " Properties "

    Public Property Address() As Address
        Get
            Return DirectCast(Entity, Address)
        End Get
        Set(ByVal Value As Address)
            Entity = Value
        End Set
    End Property

#End Region

#Region " Methods "
    Protected Overrides Function SaveEntity() As Boolean
        Dim m As New AddressManager
        m.Save(Address)
        Return MyBase.SaveEntity()
    End Function

    Protected Overrides Function NewEntity() As Boolean
        ' If the base declines, the function falls through to its default False and the current
        ' Address stays loaded.
        If MyBase.NewEntity Then
            Address = New Address
            LoadEntity()
            Return True
        End If
    End Function

    Protected Overrides Function CloneEntity() As Boolean

        ' MarkDirty comes after LoadEntity, so the copy ends up flagged as changed; e.g. Street
        ' "Main St 5" becomes "Main St 5", a space and the clone suffix.
        If MyBase.CloneEntity() Then
            Address.MarkNew()
            Address.Street = Address.Street & Space(1) & My.Resources.CommonLanguage.EntityBaseFormClone
            LoadEntity()
            Address.MarkDirty()
            Return True
        End If
    End Function

    Protected Overrides Sub DeleteEntity()

        MyBase.DeleteEntity()

        Dim edm As New Dialogs.EntityDeleteManager(Of Address)(New AddressManager, Address)
        ' Both handlers are attached before Delete so neither event is raised unobserved.
        AddHandler edm.AfterDelete, AddressOf OnEntityDeleted
        AddHandler edm.BeforeDelete, AddressOf OnEntityBeforeDelete
        edm.Delete()

    End Sub

    Protected Overrides Sub RefreshEntity()
        Dim m As New AddressManager

        ' A missing record keeps the current Address and only shows a message; the base refresh
        ' runs in both cases.
        If m.Exists(Address.Id) Then
            Address = m.GetAddress(Address.Id)
        Else
            UnableToLoadMessage()
        End If

        MyBase.RefreshEntity()
    End Sub

    Protected Overrides Sub LoadEntity()
        Me.TabSummary.Entity = Address
        Me.CntAddress.Address = Address
        Me.CntAddressMap.Address = Address
        Me.StaEntityBaseTimesUsed.Text = Address.TimesUsed
        MyBase.LoadEntity()
    End Sub
#End Region

#Region " Eventhandlers "

    Private Sub SelectedTabChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabEnitity.SelectedIndexChanged
        ' The map loads lazily, only when its tab becomes the selected one.
        If CType(sender, TabControl).SelectedTab Is Me.TabEntityBaseAddresMap Then
            Me.CntAddressMap.LoadMap()
        End If
    End Sub
#End Region

End Class
End Namespace
