Namespace UserControls.Managers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddressManager
    Inherits System.Windows.Forms.UserControl

    'UserControl steekt de Dispose-methode over om de componentlijst op te schonen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Vereist voor de Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OPMERKING: De volgende procedure is vereist voor de Windows Form Designer
    'Kan worden gewijzigd met de Windows Form Designer  
    'Wijzig deze niet met de code-editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddressManager))
        Dim DataSourceColumnBinder1 As XPTable.Models.DataSourceColumnBinder = New XPTable.Models.DataSourceColumnBinder()
        Dim DragDropRenderer2 As XPTable.Renderers.DragDropRenderer = New XPTable.Renderers.DragDropRenderer()
        Me.TlbAddress = New System.Windows.Forms.ToolStrip()
        Me.TlbAddressNew = New System.Windows.Forms.ToolStripButton()
        Me.TlbAddressAddExisting = New System.Windows.Forms.ToolStripButton()
        Me.TlbAddressSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbAddressRemove = New System.Windows.Forms.ToolStripButton()
        Me.TlbAddressRemoveAll = New System.Windows.Forms.ToolStripButton()
        Me.TlbAddressSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbAddressEdit = New System.Windows.Forms.ToolStripButton()
        Me.TlbAddressSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbAddressSetDefault = New System.Windows.Forms.ToolStripButton()
        Me.ImgImage = New System.Windows.Forms.ImageList(Me.components)
        Me.LstAddress = New MelraLin.UI.Components.Controls.Tables.AddressTable()
        Me.TlbAddress.SuspendLayout()
        CType(Me.LstAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TlbAddress
        '
        Me.TlbAddress.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbAddress.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbAddressNew, Me.TlbAddressAddExisting, Me.TlbAddressSep1, Me.TlbAddressRemove, Me.TlbAddressRemoveAll, Me.TlbAddressSep2, Me.TlbAddressEdit, Me.TlbAddressSep3, Me.TlbAddressSetDefault})
        resources.ApplyResources(Me.TlbAddress, "TlbAddress")
        Me.TlbAddress.Name = "TlbAddress"
        '
        'TlbAddressNew
        '
        Me.TlbAddressNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        resources.ApplyResources(Me.TlbAddressNew, "TlbAddressNew")
        Me.TlbAddressNew.Name = "TlbAddressNew"
        '
        'TlbAddressAddExisting
        '
        Me.TlbAddressAddExisting.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        resources.ApplyResources(Me.TlbAddressAddExisting, "TlbAddressAddExisting")
        Me.TlbAddressAddExisting.Name = "TlbAddressAddExisting"
        '
        'TlbAddressSep1
        '
        Me.TlbAddressSep1.Name = "TlbAddressSep1"
        resources.ApplyResources(Me.TlbAddressSep1, "TlbAddressSep1")
        '
        'TlbAddressRemove
        '
        Me.TlbAddressRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        resources.ApplyResources(Me.TlbAddressRemove, "TlbAddressRemove")
        Me.TlbAddressRemove.Name = "TlbAddressRemove"
        '
        'TlbAddressRemoveAll
        '
        Me.TlbAddressRemoveAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        resources.ApplyResources(Me.TlbAddressRemoveAll, "TlbAddressRemoveAll")
        Me.TlbAddressRemoveAll.Name = "TlbAddressRemoveAll"
        '
        'TlbAddressSep2
        '
        Me.TlbAddressSep2.Name = "TlbAddressSep2"
        resources.ApplyResources(Me.TlbAddressSep2, "TlbAddressSep2")
        '
        'TlbAddressEdit
        '
        Me.TlbAddressEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        resources.ApplyResources(Me.TlbAddressEdit, "TlbAddressEdit")
        Me.TlbAddressEdit.Name = "TlbAddressEdit"
        '
        'TlbAddressSep3
        '
        Me.TlbAddressSep3.Name = "TlbAddressSep3"
        resources.ApplyResources(Me.TlbAddressSep3, "TlbAddressSep3")
        '
        'TlbAddressSetDefault
        '
        Me.TlbAddressSetDefault.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        resources.ApplyResources(Me.TlbAddressSetDefault, "TlbAddressSetDefault")
        Me.TlbAddressSetDefault.Name = "TlbAddressSetDefault"
        '
        'ImgImage
        '
        Me.ImgImage.ImageStream = CType(resources.GetObject("ImgImage.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgImage.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgImage.Images.SetKeyName(0, "house.png")
        '
        'LstAddress
        '
        Me.LstAddress.BorderColor = System.Drawing.Color.Black
        Me.LstAddress.Checkboxes = False
        Me.LstAddress.ContextMenuStripMultiple = Nothing
        Me.LstAddress.ContextMenuStripSingle = Nothing
        Me.LstAddress.DataMember = Nothing
        Me.LstAddress.DataSourceColumnBinder = DataSourceColumnBinder1
        Me.LstAddress.DefaultAddress = Nothing
        resources.ApplyResources(Me.LstAddress, "LstAddress")
        DragDropRenderer2.ForeColor = System.Drawing.Color.Red
        Me.LstAddress.DragDropRenderer = DragDropRenderer2
        Me.LstAddress.Entities = Nothing
        Me.LstAddress.FullRowSelect = True
        Me.LstAddress.GridLines = XPTable.Models.GridLines.Both
        Me.LstAddress.GridLinesContrainedToData = False
        Me.LstAddress.MultiSelect = True
        Me.LstAddress.Name = "LstAddress"
        Me.LstAddress.UnfocusedBorderColor = System.Drawing.Color.Black
        '
        'AddressManager
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LstAddress)
        Me.Controls.Add(Me.TlbAddress)
        Me.Name = "AddressManager"
        Me.TlbAddress.ResumeLayout(False)
        Me.TlbAddress.PerformLayout()
        CType(Me.LstAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TlbAddress As System.Windows.Forms.ToolStrip
    Friend WithEvents ImgImage As System.Windows.Forms.ImageList
    Friend WithEvents TlbAddressNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbAddressAddExisting As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbAddressSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbAddressRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbAddressRemoveAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbAddressSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbAddressEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents LstAddress As MelraLin.UI.Components.Controls.Tables.AddressTable
    Friend WithEvents TlbAddressSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbAddressSetDefault As System.Windows.Forms.ToolStripButton

End Class
End Namespace
