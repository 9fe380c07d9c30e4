Namespace Forms.Entities
Partial Class FrmAddress
    Inherits FrmEntity

    Friend WithEvents StaEntityBaseTimesUsed As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabEntityBaseAddress As System.Windows.Forms.TabPage
    Friend WithEvents TabEntityBaseAddresMap As System.Windows.Forms.TabPage
    Friend WithEvents CntAddressMap As UI.Components.UserControls.LocationControl
    Friend WithEvents CntAddress As UI.UserControls.Edit.AddressEditor

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddress))
        Me.TabEntityBaseAddress = New System.Windows.Forms.TabPage()
        Me.CntAddress = New UI.UserControls.Edit.AddressEditor()
        Me.TabEntityBaseAddresMap = New System.Windows.Forms.TabPage()
        Me.CntAddressMap = New UI.Components.UserControls.LocationControl()
        Me.TabEnitity.SuspendLayout()
        Me.TabEntityBaseAddress.SuspendLayout()
        Me.TabEntityBaseAddresMap.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabEnitity
        '
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseAddress)
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseAddresMap)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseAddresMap, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseAddress, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseSummary, 0)
        '
        'TabEntityBaseSummary
        '
        resources.ApplyResources(Me.TabEntityBaseSummary, "TabEntityBaseSummary")
        '
        'TabEntityBaseAddress
        '
        Me.TabEntityBaseAddress.Controls.Add(Me.CntAddress)
        resources.ApplyResources(Me.TabEntityBaseAddress, "TabEntityBaseAddress")
        Me.TabEntityBaseAddress.Name = "TabEntityBaseAddress"
        Me.TabEntityBaseAddress.UseVisualStyleBackColor = True
        '
        'CntAddress
        '
        Me.CntAddress.Address = Nothing
        resources.ApplyResources(Me.CntAddress, "CntAddress")
        Me.CntAddress.Name = "CntAddress"
        '
        'TabEntityBaseAddresMap
        '
        Me.TabEntityBaseAddresMap.Controls.Add(Me.CntAddressMap)
        resources.ApplyResources(Me.TabEntityBaseAddresMap, "TabEntityBaseAddresMap")
        Me.TabEntityBaseAddresMap.Name = "TabEntityBaseAddresMap"
        Me.TabEntityBaseAddresMap.UseVisualStyleBackColor = True
        '
        'CntAddressMap
        '
        Me.CntAddressMap.Address = Nothing
        resources.ApplyResources(Me.CntAddressMap, "CntAddressMap")
        Me.CntAddressMap.Name = "CntAddressMap"
        '
        'FrmAddress
        '
        resources.ApplyResources(Me, "$this")
        Me.DeleteImage = CType(resources.GetObject("$this.DeleteImage"), System.Drawing.Bitmap)
        Me.Name = "FrmAddress"
        Me.NewImage = CType(resources.GetObject("$this.NewImage"), System.Drawing.Bitmap)
        Me.TabEnitity.ResumeLayout(False)
        Me.TabEntityBaseAddress.ResumeLayout(False)
        Me.TabEntityBaseAddresMap.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
