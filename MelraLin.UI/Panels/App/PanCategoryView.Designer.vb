Namespace Panels.App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanCategoryView
    Inherits PanBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PanCategoryView))
        Me.LstCategories = New System.Windows.Forms.ListView()
        Me.ClnName = New System.Windows.Forms.ColumnHeader()
        Me.TlbCats = New System.Windows.Forms.ToolStrip()
        Me.TlbCatsSearchContacts = New System.Windows.Forms.ToolStripButton()
        Me.TlbCatsSearchCompanies = New System.Windows.Forms.ToolStripButton()
        Me.TlbCatsSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbCatsRefresh = New System.Windows.Forms.ToolStripButton()
        Me.TlbCatsSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbCatsMultipleSelect = New System.Windows.Forms.ToolStripButton()
        Me.TxtSearch = New MelraLin.UI.Components.Controls.ExtendedBasis.TextBoxEx()
        Me.TlbCats.SuspendLayout()
        Me.SuspendLayout()
        '
        'LstCategories
        '
        resources.ApplyResources(Me.LstCategories, "LstCategories")
        Me.LstCategories.CheckBoxes = True
        Me.LstCategories.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClnName})
        Me.LstCategories.FullRowSelect = True
        Me.LstCategories.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LstCategories.HideSelection = False
        Me.LstCategories.MultiSelect = False
        Me.LstCategories.Name = "LstCategories"
        Me.LstCategories.UseCompatibleStateImageBehavior = False
        Me.LstCategories.View = System.Windows.Forms.View.Details
        '
        'ClnName
        '
        resources.ApplyResources(Me.ClnName, "ClnName")
        '
        'TlbCats
        '
        resources.ApplyResources(Me.TlbCats, "TlbCats")
        Me.TlbCats.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbCats.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbCatsSearchContacts, Me.TlbCatsSearchCompanies, Me.TlbCatsSep2, Me.TlbCatsRefresh, Me.TlbCatsSep1, Me.TlbCatsMultipleSelect})
        Me.TlbCats.Name = "TlbCats"
        '
        'TlbCatsSearchContacts
        '
        resources.ApplyResources(Me.TlbCatsSearchContacts, "TlbCatsSearchContacts")
        Me.TlbCatsSearchContacts.Checked = True
        Me.TlbCatsSearchContacts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TlbCatsSearchContacts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbCatsSearchContacts.Name = "TlbCatsSearchContacts"
        '
        'TlbCatsSearchCompanies
        '
        resources.ApplyResources(Me.TlbCatsSearchCompanies, "TlbCatsSearchCompanies")
        Me.TlbCatsSearchCompanies.CheckOnClick = True
        Me.TlbCatsSearchCompanies.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbCatsSearchCompanies.Name = "TlbCatsSearchCompanies"
        '
        'TlbCatsSep2
        '
        resources.ApplyResources(Me.TlbCatsSep2, "TlbCatsSep2")
        Me.TlbCatsSep2.Name = "TlbCatsSep2"
        '
        'TlbCatsRefresh
        '
        resources.ApplyResources(Me.TlbCatsRefresh, "TlbCatsRefresh")
        Me.TlbCatsRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbCatsRefresh.Name = "TlbCatsRefresh"
        '
        'TlbCatsSep1
        '
        resources.ApplyResources(Me.TlbCatsSep1, "TlbCatsSep1")
        Me.TlbCatsSep1.Name = "TlbCatsSep1"
        '
        'TlbCatsMultipleSelect
        '
        resources.ApplyResources(Me.TlbCatsMultipleSelect, "TlbCatsMultipleSelect")
        Me.TlbCatsMultipleSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbCatsMultipleSelect.Name = "TlbCatsMultipleSelect"
        '
        'TxtSearch
        '
        resources.ApplyResources(Me.TxtSearch, "TxtSearch")
        Me.TxtSearch.Name = "TxtSearch"
        '
        'PanCategoryView
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CloseButton = False
        Me.CloseButtonVisible = False
        Me.Controls.Add(Me.LstCategories)
        Me.Controls.Add(Me.TxtSearch)
        Me.Controls.Add(Me.TlbCats)
        Me.DockAreas = CType(((((WeifenLuo.WinFormsUI.Docking.DockAreas.DockLeft Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockRight) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockTop) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockBottom) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.DoubleBuffered = True
        Me.Name = "PanCategoryView"
        Me.TlbCats.ResumeLayout(False)
        Me.TlbCats.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TlbCats As System.Windows.Forms.ToolStrip
    Friend WithEvents TlbCatsSearchContacts As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbCatsSearchCompanies As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbCatsSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbCatsMultipleSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents LstCategories As System.Windows.Forms.ListView
    Friend WithEvents ClnName As System.Windows.Forms.ColumnHeader
    Friend WithEvents TlbCatsSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbCatsRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents TxtSearch As MelraLin.UI.Components.Controls.ExtendedBasis.TextBoxEx
End Class
End Namespace
