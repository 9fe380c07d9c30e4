Namespace Panels.Entities
Partial Class PanCompanyList
    Inherits PanCompanyListNonVisual

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataSourceColumnBinder1 As XPTable.Models.DataSourceColumnBinder = New XPTable.Models.DataSourceColumnBinder()
        Dim DragDropRenderer1 As XPTable.Renderers.DragDropRenderer = New XPTable.Renderers.DragDropRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PanCompanyList))
        Me.LstCompanies = New MelraLin.UI.Components.Controls.Tables.CompanyTable()
        Me.CmsCompany = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CmsCompanyOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsCompanySep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsCompanyDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsCompanyEmail = New MelraLin.UI.Components.Controls.ContextMenus.ToolStripMenuEmails()
        Me.CmsCompanyEmailMultiple = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsCompanyEmailMultipleMassMail = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsCompanyPrint = New MelraLin.UI.Printing.ToolStripMenuCompanyPrinting()
        Me.CmsCompanySep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsCompanyCategories = New MelraLin.UI.Components.Controls.ContextMenus.ToolStripMenuCategory()
        Me.CmsCompanyTags = New MelraLin.UI.Controls.ContextMenus.ToolStripMenuTags()
        Me.CmsCompanySep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsCompanyViews = New MelraLin.UI.Controls.ContextMenus.ContextMenuViewsCompanies()
        Me.CmsCompanyRemoveFromView = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsCompanySep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsCompanyLocalize = New MelraLin.UI.Components.Controls.ContextMenus.ToolStripMenuLocalize()
        Me.CmsCompanyExport = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.LstCompanies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CmsCompany.SuspendLayout()
        Me.SuspendLayout()
        '
        'LstCompanies
        '
        Me.LstCompanies.BorderColor = System.Drawing.Color.Black
        Me.LstCompanies.Checkboxes = False
        Me.LstCompanies.ContextMenuStripMultiple = Me.CmsCompany
        Me.LstCompanies.ContextMenuStripSingle = Me.CmsCompany
        Me.LstCompanies.DataMember = Nothing
        Me.LstCompanies.DataSourceColumnBinder = DataSourceColumnBinder1
        resources.ApplyResources(Me.LstCompanies, "LstCompanies")
        DragDropRenderer1.ForeColor = System.Drawing.Color.Red
        Me.LstCompanies.DragDropRenderer = DragDropRenderer1
        Me.LstCompanies.Entities = Nothing
        Me.LstCompanies.FullRowSelect = True
        Me.LstCompanies.GridLines = XPTable.Models.GridLines.Both
        Me.LstCompanies.GridLinesContrainedToData = False
        Me.LstCompanies.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstCompanies.MultiSelect = True
        Me.LstCompanies.Name = "LstCompanies"
        Me.LstCompanies.UnfocusedBorderColor = System.Drawing.Color.Black
        '
        'CmsCompany
        '
        Me.CmsCompany.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmsCompanyOpen, Me.CmsCompanySep1, Me.CmsCompanyDelete, Me.CmsCompanyEmail, Me.CmsCompanyEmailMultiple, Me.CmsCompanyPrint, Me.CmsCompanySep2, Me.CmsCompanyCategories, Me.CmsCompanyTags, Me.CmsCompanySep4, Me.CmsCompanyViews, Me.CmsCompanyRemoveFromView, Me.CmsCompanySep3, Me.CmsCompanyLocalize, Me.CmsCompanyExport})
        Me.CmsCompany.Name = "CmsContactSingle"
        resources.ApplyResources(Me.CmsCompany, "CmsCompany")
        '
        'CmsCompanyOpen
        '
        resources.ApplyResources(Me.CmsCompanyOpen, "CmsCompanyOpen")
        Me.CmsCompanyOpen.Name = "CmsCompanyOpen"
        '
        'CmsCompanySep1
        '
        Me.CmsCompanySep1.Name = "CmsCompanySep1"
        resources.ApplyResources(Me.CmsCompanySep1, "CmsCompanySep1")
        '
        'CmsCompanyDelete
        '
        resources.ApplyResources(Me.CmsCompanyDelete, "CmsCompanyDelete")
        Me.CmsCompanyDelete.Name = "CmsCompanyDelete"
        '
        'CmsCompanyEmail
        '
        Me.CmsCompanyEmail.Emails = Nothing
        resources.ApplyResources(Me.CmsCompanyEmail, "CmsCompanyEmail")
        Me.CmsCompanyEmail.Name = "CmsCompanyEmail"
        '
        'CmsCompanyEmailMultiple
        '
        Me.CmsCompanyEmailMultiple.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmsCompanyEmailMultipleMassMail})
        resources.ApplyResources(Me.CmsCompanyEmailMultiple, "CmsCompanyEmailMultiple")
        Me.CmsCompanyEmailMultiple.Name = "CmsCompanyEmailMultiple"
        '
        'CmsCompanyEmailMultipleMassMail
        '
        Me.CmsCompanyEmailMultipleMassMail.Name = "CmsCompanyEmailMultipleMassMail"
        resources.ApplyResources(Me.CmsCompanyEmailMultipleMassMail, "CmsCompanyEmailMultipleMassMail")
        '
        'CmsCompanyPrint
        '
        Me.CmsCompanyPrint.Entities = Nothing
        Me.CmsCompanyPrint.EntityProvider = Nothing
        resources.ApplyResources(Me.CmsCompanyPrint, "CmsCompanyPrint")
        Me.CmsCompanyPrint.Name = "CmsCompanyPrint"
        '
        'CmsCompanySep2
        '
        Me.CmsCompanySep2.Name = "CmsCompanySep2"
        resources.ApplyResources(Me.CmsCompanySep2, "CmsCompanySep2")
        '
        'CmsCompanyCategories
        '
        Me.CmsCompanyCategories.Entities = Nothing
        resources.ApplyResources(Me.CmsCompanyCategories, "CmsCompanyCategories")
        Me.CmsCompanyCategories.Name = "CmsCompanyCategories"
        Me.CmsCompanyCategories.ShowEditButton = False
        '
        'CmsCompanyTags
        '
        Me.CmsCompanyTags.Entities = Nothing
        resources.ApplyResources(Me.CmsCompanyTags, "CmsCompanyTags")
        Me.CmsCompanyTags.Name = "CmsCompanyTags"
        '
        'CmsCompanySep4
        '
        Me.CmsCompanySep4.Name = "CmsCompanySep4"
        resources.ApplyResources(Me.CmsCompanySep4, "CmsCompanySep4")
        '
        'CmsCompanyViews
        '
        Me.CmsCompanyViews.Entities = Nothing
        Me.CmsCompanyViews.EntityPanelPool = Nothing
        resources.ApplyResources(Me.CmsCompanyViews, "CmsCompanyViews")
        Me.CmsCompanyViews.Name = "CmsCompanyViews"
        '
        'CmsCompanyRemoveFromView
        '
        resources.ApplyResources(Me.CmsCompanyRemoveFromView, "CmsCompanyRemoveFromView")
        Me.CmsCompanyRemoveFromView.Name = "CmsCompanyRemoveFromView"
        '
        'CmsCompanySep3
        '
        Me.CmsCompanySep3.Name = "CmsCompanySep3"
        resources.ApplyResources(Me.CmsCompanySep3, "CmsCompanySep3")
        '
        'CmsCompanyLocalize
        '
        Me.CmsCompanyLocalize.Addresses = Nothing
        resources.ApplyResources(Me.CmsCompanyLocalize, "CmsCompanyLocalize")
        Me.CmsCompanyLocalize.Name = "CmsCompanyLocalize"
        '
        'CmsCompanyExport
        '
        Me.CmsCompanyExport.Name = "CmsCompanyExport"
        resources.ApplyResources(Me.CmsCompanyExport, "CmsCompanyExport")
        '
        'PanCompanyList
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LstCompanies)
        Me.Name = "PanCompanyList"
        Me.Controls.SetChildIndex(Me.LstCompanies, 0)
        CType(Me.LstCompanies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CmsCompany.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LstCompanies As MelraLin.UI.Components.Controls.Tables.CompanyTable
    Friend WithEvents CmsCompanyOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsCompanySep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmsCompany As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CmsCompanyDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsCompanyEmail As MelraLin.UI.Components.Controls.ContextMenus.ToolStripMenuEmails
    Friend WithEvents CmsCompanyEmailMultiple As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsCompanyPrint As MelraLin.UI.Printing.ToolStripMenuCompanyPrinting
    Friend WithEvents CmsCompanySep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmsCompanyViews As MelraLin.UI.Controls.ContextMenus.ContextMenuViewsCompanies
    Friend WithEvents CmsCompanyRemoveFromView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsCompanySep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmsCompanyLocalize As MelraLin.UI.Components.Controls.ContextMenus.ToolStripMenuLocalize
    Friend WithEvents CmsCompanyExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsCompanyEmailMultipleMassMail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsCompanyCategories As MelraLin.UI.Components.Controls.ContextMenus.ToolStripMenuCategory
    Friend WithEvents CmsCompanySep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmsCompanyTags As MelraLin.UI.Controls.ContextMenus.ToolStripMenuTags
End Class
End Namespace
