Namespace Forms.Entities
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEntity
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEntity))
        Me.TlbEntityBase = New System.Windows.Forms.ToolStrip()
        Me.TlbEntityBaseNew = New System.Windows.Forms.ToolStripButton()
        Me.TlbEntityBaseSaveAndClose = New System.Windows.Forms.ToolStripButton()
        Me.TlbEntityBaseClone = New System.Windows.Forms.ToolStripButton()
        Me.TlbEntityBaseSave = New System.Windows.Forms.ToolStripButton()
        Me.TlbEntityBaseDelete = New System.Windows.Forms.ToolStripButton()
        Me.TlbEntityBaseSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbEntityBaseRefresh = New System.Windows.Forms.ToolStripButton()
        Me.StaEntityBase = New System.Windows.Forms.StatusStrip()
        Me.StaEntityBaseSep1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaEntityBaseIsDirty = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabEnitity = New System.Windows.Forms.TabControl()
        Me.TabEntityBaseSummary = New System.Windows.Forms.TabPage()
        Me.TabSummary = New MelraLin.UI.UserControls.Edit.SummaryTab()
        Me.TlbEntityBase.SuspendLayout()
        Me.StaEntityBase.SuspendLayout()
        Me.TabEnitity.SuspendLayout()
        Me.TabEntityBaseSummary.SuspendLayout()
        Me.SuspendLayout()
        '
        'TlbEntityBase
        '
        resources.ApplyResources(Me.TlbEntityBase, "TlbEntityBase")
        Me.TlbEntityBase.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbEntityBase.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbEntityBaseNew, Me.TlbEntityBaseSaveAndClose, Me.TlbEntityBaseClone, Me.TlbEntityBaseSave, Me.TlbEntityBaseDelete, Me.TlbEntityBaseSep1, Me.TlbEntityBaseRefresh})
        Me.TlbEntityBase.Name = "TlbEntityBase"
        '
        'TlbEntityBaseNew
        '
        resources.ApplyResources(Me.TlbEntityBaseNew, "TlbEntityBaseNew")
        Me.TlbEntityBaseNew.Name = "TlbEntityBaseNew"
        '
        'TlbEntityBaseSaveAndClose
        '
        resources.ApplyResources(Me.TlbEntityBaseSaveAndClose, "TlbEntityBaseSaveAndClose")
        Me.TlbEntityBaseSaveAndClose.Name = "TlbEntityBaseSaveAndClose"
        '
        'TlbEntityBaseClone
        '
        resources.ApplyResources(Me.TlbEntityBaseClone, "TlbEntityBaseClone")
        Me.TlbEntityBaseClone.Name = "TlbEntityBaseClone"
        '
        'TlbEntityBaseSave
        '
        resources.ApplyResources(Me.TlbEntityBaseSave, "TlbEntityBaseSave")
        Me.TlbEntityBaseSave.Name = "TlbEntityBaseSave"
        '
        'TlbEntityBaseDelete
        '
        resources.ApplyResources(Me.TlbEntityBaseDelete, "TlbEntityBaseDelete")
        Me.TlbEntityBaseDelete.Name = "TlbEntityBaseDelete"
        '
        'TlbEntityBaseSep1
        '
        resources.ApplyResources(Me.TlbEntityBaseSep1, "TlbEntityBaseSep1")
        Me.TlbEntityBaseSep1.Name = "TlbEntityBaseSep1"
        '
        'TlbEntityBaseRefresh
        '
        resources.ApplyResources(Me.TlbEntityBaseRefresh, "TlbEntityBaseRefresh")
        Me.TlbEntityBaseRefresh.Name = "TlbEntityBaseRefresh"
        '
        'StaEntityBase
        '
        resources.ApplyResources(Me.StaEntityBase, "StaEntityBase")
        Me.StaEntityBase.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaEntityBaseSep1, Me.StaEntityBaseIsDirty})
        Me.StaEntityBase.Name = "StaEntityBase"
        Me.StaEntityBase.SizingGrip = False
        '
        'StaEntityBaseSep1
        '
        resources.ApplyResources(Me.StaEntityBaseSep1, "StaEntityBaseSep1")
        Me.StaEntityBaseSep1.Name = "StaEntityBaseSep1"
        Me.StaEntityBaseSep1.Spring = True
        '
        'StaEntityBaseIsDirty
        '
        resources.ApplyResources(Me.StaEntityBaseIsDirty, "StaEntityBaseIsDirty")
        Me.StaEntityBaseIsDirty.Name = "StaEntityBaseIsDirty"
        '
        'TabEnitity
        '
        resources.ApplyResources(Me.TabEnitity, "TabEnitity")
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseSummary)
        Me.TabEnitity.Name = "TabEnitity"
        Me.TabEnitity.SelectedIndex = 0
        '
        'TabEntityBaseSummary
        '
        resources.ApplyResources(Me.TabEntityBaseSummary, "TabEntityBaseSummary")
        Me.TabEntityBaseSummary.Controls.Add(Me.TabSummary)
        Me.TabEntityBaseSummary.Name = "TabEntityBaseSummary"
        Me.TabEntityBaseSummary.UseVisualStyleBackColor = True
        '
        'TabSummary
        '
        resources.ApplyResources(Me.TabSummary, "TabSummary")
        Me.TabSummary.Entity = Nothing
        Me.TabSummary.EntityFormPool = Nothing
        Me.TabSummary.EntityPanelPool = Nothing
        Me.TabSummary.Name = "TabSummary"
        Me.TabSummary.ShowCategories = False
        Me.TabSummary.ShowEditControls = False
        Me.TabSummary.ShowGridlines = True
        Me.TabSummary.ShowPicture = False
        '
        'FrmEntity
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabEnitity)
        Me.Controls.Add(Me.StaEntityBase)
        Me.Controls.Add(Me.TlbEntityBase)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEntity"
        Me.TlbEntityBase.ResumeLayout(False)
        Me.TlbEntityBase.PerformLayout()
        Me.StaEntityBase.ResumeLayout(False)
        Me.StaEntityBase.PerformLayout()
        Me.TabEnitity.ResumeLayout(False)
        Me.TabEntityBaseSummary.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents TabEnitity As System.Windows.Forms.TabControl
    Protected WithEvents TlbEntityBaseSave As System.Windows.Forms.ToolStripButton
    Protected WithEvents TlbEntityBaseDelete As System.Windows.Forms.ToolStripButton
    Protected WithEvents TlbEntityBaseSep1 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents TlbEntityBaseRefresh As System.Windows.Forms.ToolStripButton
    Protected WithEvents TlbEntityBaseNew As System.Windows.Forms.ToolStripButton
    Protected WithEvents StaEntityBase As System.Windows.Forms.StatusStrip
    Protected WithEvents TabEntityBaseSummary As System.Windows.Forms.TabPage
    Protected WithEvents TlbEntityBase As System.Windows.Forms.ToolStrip
    Protected WithEvents StaEntityBaseSep1 As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents StaEntityBaseIsDirty As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TlbEntityBaseSaveAndClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabSummary As UserControls.Edit.SummaryTab
    Protected WithEvents TlbEntityBaseClone As ToolStripButton
End Class
End Namespace
