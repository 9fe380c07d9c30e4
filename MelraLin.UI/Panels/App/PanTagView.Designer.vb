Namespace Panels.App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanTagView
    Inherits MelraLin.UI.Panels.PanBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PanTagView))
        Me.LstTags = New System.Windows.Forms.ListView()
        Me.ClnName = New System.Windows.Forms.ColumnHeader()
        Me.TlbTags = New System.Windows.Forms.ToolStrip()
        Me.TlbTagsSearchContacts = New System.Windows.Forms.ToolStripButton()
        Me.TlbTagsSearchCompanies = New System.Windows.Forms.ToolStripButton()
        Me.TlbTagsSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbTagsRefresh = New System.Windows.Forms.ToolStripButton()
        Me.TlbTagsSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbTagsMultipleSelect = New System.Windows.Forms.ToolStripButton()
        Me.TxtSearch = New MelraLin.UI.Components.Controls.ExtendedBasis.TextBoxEx()
        Me.TlbTags.SuspendLayout()
        Me.SuspendLayout()
        '
        'LstTags
        '
        resources.ApplyResources(Me.LstTags, "LstTags")
        Me.LstTags.CheckBoxes = True
        Me.LstTags.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClnName})
        Me.LstTags.FullRowSelect = True
        Me.LstTags.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LstTags.HideSelection = False
        Me.LstTags.MultiSelect = False
        Me.LstTags.Name = "LstTags"
        Me.LstTags.UseCompatibleStateImageBehavior = False
        Me.LstTags.View = System.Windows.Forms.View.Details
        '
        'ClnName
        '
        resources.ApplyResources(Me.ClnName, "ClnName")
        '
        'TlbTags
        '
        resources.ApplyResources(Me.TlbTags, "TlbTags")
        Me.TlbTags.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbTags.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbTagsSearchContacts, Me.TlbTagsSearchCompanies, Me.TlbTagsSep2, Me.TlbTagsRefresh, Me.TlbTagsSep1, Me.TlbTagsMultipleSelect})
        Me.TlbTags.Name = "TlbTags"
        '
        'TlbTagsSearchContacts
        '
        resources.ApplyResources(Me.TlbTagsSearchContacts, "TlbTagsSearchContacts")
        Me.TlbTagsSearchContacts.Checked = True
        Me.TlbTagsSearchContacts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TlbTagsSearchContacts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbTagsSearchContacts.Name = "TlbTagsSearchContacts"
        '
        'TlbTagsSearchCompanies
        '
        resources.ApplyResources(Me.TlbTagsSearchCompanies, "TlbTagsSearchCompanies")
        Me.TlbTagsSearchCompanies.CheckOnClick = True
        Me.TlbTagsSearchCompanies.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbTagsSearchCompanies.Name = "TlbTagsSearchCompanies"
        '
        'TlbTagsSep2
        '
        resources.ApplyResources(Me.TlbTagsSep2, "TlbTagsSep2")
        Me.TlbTagsSep2.Name = "TlbTagsSep2"
        '
        'TlbTagsRefresh
        '
        resources.ApplyResources(Me.TlbTagsRefresh, "TlbTagsRefresh")
        Me.TlbTagsRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbTagsRefresh.Name = "TlbTagsRefresh"
        '
        'TlbTagsSep1
        '
        resources.ApplyResources(Me.TlbTagsSep1, "TlbTagsSep1")
        Me.TlbTagsSep1.Name = "TlbTagsSep1"
        '
        'TlbTagsMultipleSelect
        '
        resources.ApplyResources(Me.TlbTagsMultipleSelect, "TlbTagsMultipleSelect")
        Me.TlbTagsMultipleSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbTagsMultipleSelect.Name = "TlbTagsMultipleSelect"
        '
        'TxtSearch
        '
        resources.ApplyResources(Me.TxtSearch, "TxtSearch")
        Me.TxtSearch.Name = "TxtSearch"
        '
        'PanTagView
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CloseButton = False
        Me.CloseButtonVisible = False
        Me.Controls.Add(Me.LstTags)
        Me.Controls.Add(Me.TxtSearch)
        Me.Controls.Add(Me.TlbTags)
        Me.DockAreas = CType(((((WeifenLuo.WinFormsUI.Docking.DockAreas.DockLeft Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockRight) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockTop) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockBottom) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.DoubleBuffered = True
        Me.Name = "PanTagView"
        Me.TlbTags.ResumeLayout(False)
        Me.TlbTags.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TlbTags As System.Windows.Forms.ToolStrip
    Friend WithEvents TlbTagsSearchContacts As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbTagsSearchCompanies As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbTagsSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbTagsMultipleSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents LstTags As System.Windows.Forms.ListView
    Friend WithEvents ClnName As System.Windows.Forms.ColumnHeader
    Friend WithEvents TlbTagsSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbTagsRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents TxtSearch As MelraLin.UI.Components.Controls.ExtendedBasis.TextBoxEx
End Class
End Namespace
