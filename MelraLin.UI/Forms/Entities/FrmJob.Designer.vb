Namespace Forms.Entities
Partial Class FrmJob
    Inherits MelraLin.UI.Forms.Entities.FrmEntity

    '''<summary>
    '''StaEntityBaseParent control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents StaEntityBaseParent As Global.System.Windows.Forms.ToolStripStatusLabel

    '''<summary>
    '''CntJobGeneralEditor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents CntJobGeneralEditor As Global.MelraLin.UI.UserControls.Edit.JobGeneralEditor

    '''<summary>
    '''TabEntityContact control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents TabEntityContact As Global.System.Windows.Forms.TabPage

    '''<summary>
    '''CntJobContactEditor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents CntJobContactEditor As Global.MelraLin.UI.UserControls.Edit.OccupationContactEditor

    '''<summary>
    '''TabEntityBaseGeneral control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents TabEntityBaseGeneral As Global.System.Windows.Forms.TabPage

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmJob))
        Me.TabEntityBaseGeneral = New System.Windows.Forms.TabPage()
        Me.CntJobGeneralEditor = New Global.MelraLin.UI.UserControls.Edit.JobGeneralEditor()
        Me.TabEntityContact = New System.Windows.Forms.TabPage()
        Me.CntJobContactEditor = New Global.MelraLin.UI.UserControls.Edit.OccupationContactEditor()
        Me.TabEnitity.SuspendLayout()
        Me.TabEntityBaseGeneral.SuspendLayout()
        Me.TabEntityContact.SuspendLayout()
        Me.SuspendLayout()
        resources.ApplyResources(Me.TabEnitity, "TabEnitity")
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseGeneral)
        Me.TabEnitity.Controls.Add(Me.TabEntityContact)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityContact, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseGeneral, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseSummary, 0)
        resources.ApplyResources(Me.TabEntityBaseSummary, "TabEntityBaseSummary")
        resources.ApplyResources(Me.TabEntityBaseGeneral, "TabEntityBaseGeneral")
        Me.TabEntityBaseGeneral.Controls.Add(Me.CntJobGeneralEditor)
        Me.TabEntityBaseGeneral.Name = "TabEntityBaseGeneral"
        Me.TabEntityBaseGeneral.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.CntJobGeneralEditor, "CntJobGeneralEditor")
        Me.CntJobGeneralEditor.Job = Nothing
        Me.CntJobGeneralEditor.Name = "CntJobGeneralEditor"
        resources.ApplyResources(Me.TabEntityContact, "TabEntityContact")
        Me.TabEntityContact.Controls.Add(Me.CntJobContactEditor)
        Me.TabEntityContact.Name = "TabEntityContact"
        Me.TabEntityContact.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.CntJobContactEditor, "CntJobContactEditor")
        Me.CntJobContactEditor.Name = "CntJobContactEditor"
        Me.CntJobContactEditor.Occupation = Nothing
        resources.ApplyResources(Me, "$this")
        Me.DeleteImage = CType(resources.GetObject("$this.DeleteImage"), System.Drawing.Bitmap)
        Me.Name = "FrmJob"
        Me.NewImage = CType(resources.GetObject("$this.NewImage"), System.Drawing.Bitmap)
        Me.TabEnitity.ResumeLayout(False)
        Me.TabEntityBaseGeneral.ResumeLayout(False)
        Me.TabEntityContact.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
End Namespace
