Namespace Forms.Entities
Partial Class FrmDirectory
    Inherits MelraLin.UI.Forms.Entities.FrmEntity

    '''<summary>
    '''CntGroupGeneralEditor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents CntGroupGeneralEditor As Global.MelraLin.UI.UserControls.Edit.GroupGeneralEditor

    '''<summary>
    '''TabEntityBaseGeneral control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents TabEntityBaseGeneral As Global.System.Windows.Forms.TabPage

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDirectory))
        Me.TabEntityBaseGeneral = New System.Windows.Forms.TabPage()
        Me.CntGroupGeneralEditor = New Global.MelraLin.UI.UserControls.Edit.GroupGeneralEditor()
        Me.TabEnitity.SuspendLayout()
        Me.TabEntityBaseGeneral.SuspendLayout()
        Me.SuspendLayout()
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseGeneral)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseGeneral, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseSummary, 0)
        resources.ApplyResources(Me.TabEntityBaseSummary, "TabEntityBaseSummary")
        Me.TabEntityBaseGeneral.Controls.Add(Me.CntGroupGeneralEditor)
        resources.ApplyResources(Me.TabEntityBaseGeneral, "TabEntityBaseGeneral")
        Me.TabEntityBaseGeneral.Name = "TabEntityBaseGeneral"
        Me.TabEntityBaseGeneral.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.CntGroupGeneralEditor, "CntGroupGeneralEditor")
        Me.CntGroupGeneralEditor.Group = Nothing
        Me.CntGroupGeneralEditor.Name = "CntGroupGeneralEditor"
        Me.AllowClone = False
        Me.AllowDelete = False
        Me.AllowNew = False
        resources.ApplyResources(Me, "$this")
        Me.Name = "FrmDirectory"
        Me.TabEnitity.ResumeLayout(False)
        Me.TabEntityBaseGeneral.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
End Namespace
