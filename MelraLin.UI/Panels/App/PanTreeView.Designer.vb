Namespace Panels.App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanTreeView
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PanTreeView))
        Me.SpcTreeview = New System.Windows.Forms.SplitContainer()
        Me.TreGroups = New MelraLin.UI.Components.Controls.TreeView.GroupTree()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.CmsTreeview = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CmsTreeviewOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsTreeviewSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsTreeviewAddChild = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmdTreeviewAddChildNewItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmdTreeviewAddChildSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdTreeviewAddChildDirectory = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmdTreeviewAddChildSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdTreeviewAddChildContactGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmdTreeviewAddChildCompanyGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsTreeviewDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsTreeviewEmailMultiple = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsTreeviewEmailMultipleMassMail = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsTreeviewPrintCompanies = New MelraLin.UI.Printing.ToolStripMenuCompanyPrinting()
        Me.CmsTreeviewPrintContacts = New MelraLin.UI.Printing.ToolStripMenuContactPrinting()
        Me.CmsTreeviewSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsTreeviewRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsTreeviewSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsTreeviewExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsTreeviewGeneral = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CmsTreeviewGeneralAddRoot = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsTreeviewGeneralSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsTreeviewGeneralExpandAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsTreeviewGeneralCollapseAll = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.SpcTreeview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpcTreeview.Panel1.SuspendLayout()
        Me.SpcTreeview.Panel2.SuspendLayout()
        Me.SpcTreeview.SuspendLayout()
        Me.CmsTreeview.SuspendLayout()
        Me.CmsTreeviewGeneral.SuspendLayout()
        Me.SuspendLayout()
        '
        'SpcTreeview
        '
        resources.ApplyResources(Me.SpcTreeview, "SpcTreeview")
        Me.SpcTreeview.Name = "SpcTreeview"
        '
        'SpcTreeview.Panel1
        '
        resources.ApplyResources(Me.SpcTreeview.Panel1, "SpcTreeview.Panel1")
        Me.SpcTreeview.Panel1.Controls.Add(Me.TreGroups)
        '
        'SpcTreeview.Panel2
        '
        resources.ApplyResources(Me.SpcTreeview.Panel2, "SpcTreeview.Panel2")
        Me.SpcTreeview.Panel2.Controls.Add(Me.TxtDescription)
        Me.SpcTreeview.Panel2Collapsed = True
        '
        'TreGroups
        '
        resources.ApplyResources(Me.TreGroups, "TreGroups")
        Me.TreGroups.AllowDrop = True
        Me.TreGroups.FullRowSelect = True
        Me.TreGroups.GroupContextMenuStrip = Nothing
        Me.TreGroups.HideSelection = False
        Me.TreGroups.LabelEdit = True
        Me.TreGroups.Name = "TreGroups"
        '
        'TxtDescription
        '
        resources.ApplyResources(Me.TxtDescription, "TxtDescription")
        Me.TxtDescription.BackColor = System.Drawing.SystemColors.Info
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.ReadOnly = True
        '
        'CmsTreeview
        '
        resources.ApplyResources(Me.CmsTreeview, "CmsTreeview")
        Me.CmsTreeview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmsTreeviewOpen, Me.CmsTreeviewSep1, Me.CmsTreeviewAddChild, Me.CmsTreeviewDelete, Me.CmsTreeviewEmailMultiple, Me.CmsTreeviewPrintCompanies, Me.CmsTreeviewPrintContacts, Me.CmsTreeviewSep2, Me.CmsTreeviewRename, Me.CmsTreeviewSep3, Me.CmsTreeviewExport})
        Me.CmsTreeview.Name = "CmsTreeview"
        '
        'CmsTreeviewOpen
        '
        resources.ApplyResources(Me.CmsTreeviewOpen, "CmsTreeviewOpen")
        Me.CmsTreeviewOpen.Name = "CmsTreeviewOpen"
        '
        'CmsTreeviewSep1
        '
        resources.ApplyResources(Me.CmsTreeviewSep1, "CmsTreeviewSep1")
        Me.CmsTreeviewSep1.Name = "CmsTreeviewSep1"
        '
        'CmsTreeviewAddChild
        '
        resources.ApplyResources(Me.CmsTreeviewAddChild, "CmsTreeviewAddChild")
        Me.CmsTreeviewAddChild.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdTreeviewAddChildNewItem, Me.CmdTreeviewAddChildSep2, Me.CmdTreeviewAddChildDirectory, Me.CmdTreeviewAddChildSep1, Me.CmdTreeviewAddChildContactGroup, Me.CmdTreeviewAddChildCompanyGroup})
        Me.CmsTreeviewAddChild.Name = "CmsTreeviewAddChild"
        '
        'CmdTreeviewAddChildNewItem
        '
        resources.ApplyResources(Me.CmdTreeviewAddChildNewItem, "CmdTreeviewAddChildNewItem")
        Me.CmdTreeviewAddChildNewItem.Name = "CmdTreeviewAddChildNewItem"
        '
        'CmdTreeviewAddChildSep2
        '
        resources.ApplyResources(Me.CmdTreeviewAddChildSep2, "CmdTreeviewAddChildSep2")
        Me.CmdTreeviewAddChildSep2.Name = "CmdTreeviewAddChildSep2"
        '
        'CmdTreeviewAddChildDirectory
        '
        resources.ApplyResources(Me.CmdTreeviewAddChildDirectory, "CmdTreeviewAddChildDirectory")
        Me.CmdTreeviewAddChildDirectory.Name = "CmdTreeviewAddChildDirectory"
        '
        'CmdTreeviewAddChildSep1
        '
        resources.ApplyResources(Me.CmdTreeviewAddChildSep1, "CmdTreeviewAddChildSep1")
        Me.CmdTreeviewAddChildSep1.Name = "CmdTreeviewAddChildSep1"
        '
        'CmdTreeviewAddChildContactGroup
        '
        resources.ApplyResources(Me.CmdTreeviewAddChildContactGroup, "CmdTreeviewAddChildContactGroup")
        Me.CmdTreeviewAddChildContactGroup.Name = "CmdTreeviewAddChildContactGroup"
        '
        'CmdTreeviewAddChildCompanyGroup
        '
        resources.ApplyResources(Me.CmdTreeviewAddChildCompanyGroup, "CmdTreeviewAddChildCompanyGroup")
        Me.CmdTreeviewAddChildCompanyGroup.Name = "CmdTreeviewAddChildCompanyGroup"
        '
        'CmsTreeviewDelete
        '
        resources.ApplyResources(Me.CmsTreeviewDelete, "CmsTreeviewDelete")
        Me.CmsTreeviewDelete.Name = "CmsTreeviewDelete"
        '
        'CmsTreeviewEmailMultiple
        '
        resources.ApplyResources(Me.CmsTreeviewEmailMultiple, "CmsTreeviewEmailMultiple")
        Me.CmsTreeviewEmailMultiple.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmsTreeviewEmailMultipleMassMail})
        Me.CmsTreeviewEmailMultiple.Name = "CmsTreeviewEmailMultiple"
        '
        'CmsTreeviewEmailMultipleMassMail
        '
        resources.ApplyResources(Me.CmsTreeviewEmailMultipleMassMail, "CmsTreeviewEmailMultipleMassMail")
        Me.CmsTreeviewEmailMultipleMassMail.Name = "CmsTreeviewEmailMultipleMassMail"
        '
        'CmsTreeviewPrintCompanies
        '
        resources.ApplyResources(Me.CmsTreeviewPrintCompanies, "CmsTreeviewPrintCompanies")
        Me.CmsTreeviewPrintCompanies.Entities = Nothing
        Me.CmsTreeviewPrintCompanies.EntityProvider = Nothing
        Me.CmsTreeviewPrintCompanies.Name = "CmsTreeviewPrintCompanies"
        '
        'CmsTreeviewPrintContacts
        '
        resources.ApplyResources(Me.CmsTreeviewPrintContacts, "CmsTreeviewPrintContacts")
        Me.CmsTreeviewPrintContacts.Entities = Nothing
        Me.CmsTreeviewPrintContacts.EntityProvider = Nothing
        Me.CmsTreeviewPrintContacts.Name = "CmsTreeviewPrintContacts"
        '
        'CmsTreeviewSep2
        '
        resources.ApplyResources(Me.CmsTreeviewSep2, "CmsTreeviewSep2")
        Me.CmsTreeviewSep2.Name = "CmsTreeviewSep2"
        '
        'CmsTreeviewRename
        '
        resources.ApplyResources(Me.CmsTreeviewRename, "CmsTreeviewRename")
        Me.CmsTreeviewRename.Name = "CmsTreeviewRename"
        '
        'CmsTreeviewSep3
        '
        resources.ApplyResources(Me.CmsTreeviewSep3, "CmsTreeviewSep3")
        Me.CmsTreeviewSep3.Name = "CmsTreeviewSep3"
        '
        'CmsTreeviewExport
        '
        resources.ApplyResources(Me.CmsTreeviewExport, "CmsTreeviewExport")
        Me.CmsTreeviewExport.Name = "CmsTreeviewExport"
        '
        'CmsTreeviewGeneral
        '
        resources.ApplyResources(Me.CmsTreeviewGeneral, "CmsTreeviewGeneral")
        Me.CmsTreeviewGeneral.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmsTreeviewGeneralAddRoot, Me.CmsTreeviewGeneralSep1, Me.CmsTreeviewGeneralExpandAll, Me.CmsTreeviewGeneralCollapseAll})
        Me.CmsTreeviewGeneral.Name = "CmsTreeviewGeneral"
        '
        'CmsTreeviewGeneralAddRoot
        '
        resources.ApplyResources(Me.CmsTreeviewGeneralAddRoot, "CmsTreeviewGeneralAddRoot")
        Me.CmsTreeviewGeneralAddRoot.Name = "CmsTreeviewGeneralAddRoot"
        '
        'CmsTreeviewGeneralSep1
        '
        resources.ApplyResources(Me.CmsTreeviewGeneralSep1, "CmsTreeviewGeneralSep1")
        Me.CmsTreeviewGeneralSep1.Name = "CmsTreeviewGeneralSep1"
        '
        'CmsTreeviewGeneralExpandAll
        '
        resources.ApplyResources(Me.CmsTreeviewGeneralExpandAll, "CmsTreeviewGeneralExpandAll")
        Me.CmsTreeviewGeneralExpandAll.Name = "CmsTreeviewGeneralExpandAll"
        '
        'CmsTreeviewGeneralCollapseAll
        '
        resources.ApplyResources(Me.CmsTreeviewGeneralCollapseAll, "CmsTreeviewGeneralCollapseAll")
        Me.CmsTreeviewGeneralCollapseAll.Name = "CmsTreeviewGeneralCollapseAll"
        '
        'PanTreeView
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CloseButton = False
        Me.CloseButtonVisible = False
        Me.Controls.Add(Me.SpcTreeview)
        Me.DockAreas = CType(((((WeifenLuo.WinFormsUI.Docking.DockAreas.DockLeft Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockRight) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockTop) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockBottom) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.DoubleBuffered = True
        Me.Name = "PanTreeView"
        Me.TabPageContextMenuStrip = Me.CmsTreeviewGeneral
        Me.SpcTreeview.Panel1.ResumeLayout(False)
        Me.SpcTreeview.Panel2.ResumeLayout(False)
        Me.SpcTreeview.Panel2.PerformLayout()
        CType(Me.SpcTreeview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpcTreeview.ResumeLayout(False)
        Me.CmsTreeview.ResumeLayout(False)
        Me.CmsTreeviewGeneral.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SpcTreeview As System.Windows.Forms.SplitContainer
    Friend WithEvents TreGroups As MelraLin.UI.Components.Controls.TreeView.GroupTree
    Friend WithEvents TxtDescription As System.Windows.Forms.TextBox
    Friend WithEvents CmsTreeview As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CmsTreeviewOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsTreeviewSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmsTreeviewAddChild As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsTreeviewDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsTreeviewSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmsTreeviewRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmdTreeviewAddChildNewItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmdTreeviewAddChildDirectory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmdTreeviewAddChildSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdTreeviewAddChildContactGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmdTreeviewAddChildCompanyGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsTreeviewGeneral As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CmsTreeviewGeneralAddRoot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsTreeviewGeneralSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmsTreeviewGeneralExpandAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsTreeviewGeneralCollapseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmdTreeviewAddChildSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmsTreeviewExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsTreeviewSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmsTreeviewPrintContacts As MelraLin.UI.Printing.ToolStripMenuContactPrinting
    Friend WithEvents CmsTreeviewPrintCompanies As MelraLin.UI.Printing.ToolStripMenuCompanyPrinting
    Friend WithEvents CmsTreeviewEmailMultiple As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsTreeviewEmailMultipleMassMail As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
