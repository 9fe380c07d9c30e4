Namespace Forms.Entities
Partial Class FrmEmployee
    Inherits MelraLin.UI.Forms.Entities.FrmEntity

    Friend WithEvents StaEntityBaseParent As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CntEmployeeGeneralEditor As MelraLin.UI.UserControls.Edit.EmployeeGeneralEditor
    Friend WithEvents TabEntityContact As System.Windows.Forms.TabPage
    Friend WithEvents CntEmployeeContactEditor As MelraLin.UI.UserControls.Edit.OccupationContactEditor
    Friend WithEvents TabEntityBaseGeneral As System.Windows.Forms.TabPage
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEmployee))
        Me.TabEntityBaseGeneral = New System.Windows.Forms.TabPage()
        Me.CntEmployeeGeneralEditor = New MelraLin.UI.UserControls.Edit.EmployeeGeneralEditor()
        Me.TabEntityContact = New System.Windows.Forms.TabPage()
        Me.CntEmployeeContactEditor = New MelraLin.UI.UserControls.Edit.OccupationContactEditor()
        Me.TabEnitity.SuspendLayout()
        Me.TabEntityBaseGeneral.SuspendLayout()
        Me.TabEntityContact.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabEnitity
        '
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseGeneral)
        Me.TabEnitity.Controls.Add(Me.TabEntityContact)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityContact, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseGeneral, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseSummary, 0)
        resources.ApplyResources(Me.TabEntityBaseSummary, "TabEntityBaseSummary")
        '
        'TabEntityBaseGeneral
        '
        Me.TabEntityBaseGeneral.Controls.Add(Me.CntEmployeeGeneralEditor)
        resources.ApplyResources(Me.TabEntityBaseGeneral, "TabEntityBaseGeneral")
        Me.TabEntityBaseGeneral.Name = "TabEntityBaseGeneral"
        Me.TabEntityBaseGeneral.UseVisualStyleBackColor = True
        '
        'CntEmployeeGeneralEditor
        '
        Me.CntEmployeeGeneralEditor.Employee = Nothing
        resources.ApplyResources(Me.CntEmployeeGeneralEditor, "CntEmployeeGeneralEditor")
        Me.CntEmployeeGeneralEditor.Name = "CntEmployeeGeneralEditor"
        '
        'TabEntityContact
        '
        Me.TabEntityContact.Controls.Add(Me.CntEmployeeContactEditor)
        resources.ApplyResources(Me.TabEntityContact, "TabEntityContact")
        Me.TabEntityContact.Name = "TabEntityContact"
        Me.TabEntityContact.UseVisualStyleBackColor = True
        '
        'CntEmployeeContactEditor
        '
        resources.ApplyResources(Me.CntEmployeeContactEditor, "CntEmployeeContactEditor")
        Me.CntEmployeeContactEditor.Name = "CntEmployeeContactEditor"
        Me.CntEmployeeContactEditor.Occupation = Nothing
        '
        'FrmEmployee
        '
        Me.AllowClone = False
        resources.ApplyResources(Me, "$this")
        Me.DeleteImage = CType(resources.GetObject("$this.DeleteImage"), System.Drawing.Bitmap)
        Me.Name = "FrmEmployee"
        Me.NewImage = CType(resources.GetObject("$this.NewImage"), System.Drawing.Bitmap)
        Me.TabEnitity.ResumeLayout(False)
        Me.TabEntityBaseGeneral.ResumeLayout(False)
        Me.TabEntityContact.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
