Namespace Panels.Entities
Partial Class PanContactList
    Inherits PanContactListNonVisual

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataSourceColumnBinder1 As XPTable.Models.DataSourceColumnBinder = New XPTable.Models.DataSourceColumnBinder()
        Dim DragDropRenderer1 As XPTable.Renderers.DragDropRenderer = New XPTable.Renderers.DragDropRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PanContactList))
        Me.LstContacts = New MelraLin.UI.Components.Controls.Tables.ContactTable()
        Me.CmsContact = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CmsContactOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsContactSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsContactDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsContactEmail = New MelraLin.UI.Components.Controls.ContextMenus.ToolStripMenuEmails()
        Me.CmsContactEmailMultiple = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsContactEmailMultipleMassMail = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsContactPrint = New MelraLin.UI.Printing.ToolStripMenuContactPrinting()
        Me.CmsContactSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsContactCategories = New MelraLin.UI.Components.Controls.ContextMenus.ToolStripMenuCategory()
        Me.CmsContactTags = New MelraLin.UI.Controls.ContextMenus.ToolStripMenuTags()
        Me.CmsContactSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsContactViews = New MelraLin.UI.Controls.ContextMenus.ContextMenuViewsContacts()
        Me.CmsContactRemoveFromView = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsContactSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsContactLocalize = New MelraLin.UI.Components.Controls.ContextMenus.ToolStripMenuLocalize()
        Me.CmsContactExport = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.LstContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CmsContact.SuspendLayout()
        Me.SuspendLayout()
        '
        'LstContacts
        '
        Me.LstContacts.BorderColor = System.Drawing.Color.Black
        Me.LstContacts.Checkboxes = False
        Me.LstContacts.ContextMenuStripMultiple = Me.CmsContact
        Me.LstContacts.ContextMenuStripSingle = Me.CmsContact
        Me.LstContacts.DataMember = Nothing
        Me.LstContacts.DataSourceColumnBinder = DataSourceColumnBinder1
        resources.ApplyResources(Me.LstContacts, "LstContacts")
        Me.LstContacts.DragDropInsertRowOnDrop = True
        DragDropRenderer1.ForeColor = System.Drawing.Color.Red
        Me.LstContacts.DragDropRenderer = DragDropRenderer1
        Me.LstContacts.Entities = Nothing
        Me.LstContacts.FullRowSelect = True
        Me.LstContacts.GridLines = XPTable.Models.GridLines.Both
        Me.LstContacts.GridLinesContrainedToData = False
        Me.LstContacts.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstContacts.MultiSelect = True
        Me.LstContacts.Name = "LstContacts"
        Me.LstContacts.UnfocusedBorderColor = System.Drawing.Color.Black
        '
        'CmsContact
        '
        Me.CmsContact.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmsContactOpen, Me.CmsContactSep1, Me.CmsContactDelete, Me.CmsContactEmail, Me.CmsContactEmailMultiple, Me.CmsContactPrint, Me.CmsContactSep2, Me.CmsContactCategories, Me.CmsContactTags, Me.CmsContactSep4, Me.CmsContactViews, Me.CmsContactRemoveFromView, Me.CmsContactSep3, Me.CmsContactLocalize, Me.CmsContactExport})
        Me.CmsContact.Name = "CmsContactSingle"
        resources.ApplyResources(Me.CmsContact, "CmsContact")
        '
        'CmsContactOpen
        '
        resources.ApplyResources(Me.CmsContactOpen, "CmsContactOpen")
        Me.CmsContactOpen.Name = "CmsContactOpen"
        '
        'CmsContactSep1
        '
        Me.CmsContactSep1.Name = "CmsContactSep1"
        resources.ApplyResources(Me.CmsContactSep1, "CmsContactSep1")
        '
        'CmsContactDelete
        '
        resources.ApplyResources(Me.CmsContactDelete, "CmsContactDelete")
        Me.CmsContactDelete.Name = "CmsContactDelete"
        '
        'CmsContactEmail
        '
        Me.CmsContactEmail.Emails = Nothing
        resources.ApplyResources(Me.CmsContactEmail, "CmsContactEmail")
        Me.CmsContactEmail.Name = "CmsContactEmail"
        '
        'CmsContactEmailMultiple
        '
        Me.CmsContactEmailMultiple.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmsContactEmailMultipleMassMail})
        resources.ApplyResources(Me.CmsContactEmailMultiple, "CmsContactEmailMultiple")
        Me.CmsContactEmailMultiple.Name = "CmsContactEmailMultiple"
        '
        'CmsContactEmailMultipleMassMail
        '
        resources.ApplyResources(Me.CmsContactEmailMultipleMassMail, "CmsContactEmailMultipleMassMail")
        Me.CmsContactEmailMultipleMassMail.Name = "CmsContactEmailMultipleMassMail"
        '
        'CmsContactPrint
        '
        Me.CmsContactPrint.Entities = Nothing
        Me.CmsContactPrint.EntityProvider = Nothing
        resources.ApplyResources(Me.CmsContactPrint, "CmsContactPrint")
        Me.CmsContactPrint.Name = "CmsContactPrint"
        '
        'CmsContactSep2
        '
        Me.CmsContactSep2.Name = "CmsContactSep2"
        resources.ApplyResources(Me.CmsContactSep2, "CmsContactSep2")
        '
        'CmsContactCategories
        '
        Me.CmsContactCategories.Entities = Nothing
        resources.ApplyResources(Me.CmsContactCategories, "CmsContactCategories")
        Me.CmsContactCategories.Name = "CmsContactCategories"
        Me.CmsContactCategories.ShowEditButton = False
        '
        'CmsContactTags
        '
        Me.CmsContactTags.Entities = Nothing
        resources.ApplyResources(Me.CmsContactTags, "CmsContactTags")
        Me.CmsContactTags.Name = "CmsContactTags"
        '
        'CmsContactSep4
        '
        Me.CmsContactSep4.Name = "CmsContactSep4"
        resources.ApplyResources(Me.CmsContactSep4, "CmsContactSep4")
        '
        'CmsContactViews
        '
        Me.CmsContactViews.Entities = Nothing
        Me.CmsContactViews.EntityPanelPool = Nothing
        resources.ApplyResources(Me.CmsContactViews, "CmsContactViews")
        Me.CmsContactViews.Name = "CmsContactViews"
        '
        'CmsContactRemoveFromView
        '
        resources.ApplyResources(Me.CmsContactRemoveFromView, "CmsContactRemoveFromView")
        Me.CmsContactRemoveFromView.Name = "CmsContactRemoveFromView"
        '
        'CmsContactSep3
        '
        Me.CmsContactSep3.Name = "CmsContactSep3"
        resources.ApplyResources(Me.CmsContactSep3, "CmsContactSep3")
        '
        'CmsContactLocalize
        '
        Me.CmsContactLocalize.Addresses = Nothing
        resources.ApplyResources(Me.CmsContactLocalize, "CmsContactLocalize")
        Me.CmsContactLocalize.Name = "CmsContactLocalize"
        '
        'CmsContactExport
        '
        Me.CmsContactExport.Name = "CmsContactExport"
        resources.ApplyResources(Me.CmsContactExport, "CmsContactExport")
        '
        'PanContactList
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LstContacts)
        Me.Name = "PanContactList"
        Me.Controls.SetChildIndex(Me.LstContacts, 0)
        CType(Me.LstContacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CmsContact.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents LstContacts As MelraLin.UI.Components.Controls.Tables.ContactTable
    Friend WithEvents CmsContact As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CmsContactOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsContactSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmsContactDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsContactSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmsContactRemoveFromView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsContactEmail As MelraLin.UI.Components.Controls.ContextMenus.ToolStripMenuEmails
    Friend WithEvents CmsContactEmailMultiple As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsContactEmailMultipleMassMail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsContactSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmsContactLocalize As MelraLin.UI.Components.Controls.ContextMenus.ToolStripMenuLocalize
    Friend WithEvents CmsContactExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsContactPrint As UI.Printing.ToolStripMenuContactPrinting
    Friend WithEvents CmsContactCategories As UI.Components.Controls.ContextMenus.ToolStripMenuCategory
    Friend WithEvents CmsContactSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmsContactTags As MelraLin.UI.Controls.ContextMenus.ToolStripMenuTags
    Friend WithEvents CmsContactViews As MelraLin.UI.Controls.ContextMenus.ContextMenuViewsContacts
End Class
End Namespace
