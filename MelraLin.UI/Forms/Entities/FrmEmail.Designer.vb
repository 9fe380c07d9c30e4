Namespace Forms.Entities
Partial Class FrmEmail
    Inherits MelraLin.UI.Forms.Entities.FrmEntity

    '''<summary>
    '''StaEntityBaseTimesUsed control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents StaEntityBaseTimesUsed As Global.System.Windows.Forms.ToolStripStatusLabel

    '''<summary>
    '''CntEmailEditor control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents CntEmailEditor As Global.MelraLin.UI.UserControls.Edit.EmailEditor

    '''<summary>
    '''TabEntityBaseMail control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Friend WithEvents TabEntityBaseMail As Global.System.Windows.Forms.TabPage

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEmail))
        Me.TabEntityBaseMail = New System.Windows.Forms.TabPage()
        Me.CntEmailEditor = New Global.MelraLin.UI.UserControls.Edit.EmailEditor()
        Me.TabEnitity.SuspendLayout()
        Me.TabEntityBaseMail.SuspendLayout()
        Me.SuspendLayout()
        Me.TabEnitity.Controls.Add(Me.TabEntityBaseMail)
        Me.TabEnitity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabEnitity.Size = New System.Drawing.Size(442, 213)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseMail, 0)
        Me.TabEnitity.Controls.SetChildIndex(Me.TabEntityBaseSummary, 0)
        Me.TabEntityBaseSummary.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabEntityBaseSummary.Size = New System.Drawing.Size(434, 187)
        Me.TabEntityBaseMail.Controls.Add(Me.CntEmailEditor)
        Me.TabEntityBaseMail.Location = New System.Drawing.Point(4, 22)
        Me.TabEntityBaseMail.Name = "TabEntityBaseMail"
        Me.TabEntityBaseMail.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabEntityBaseMail.Size = New System.Drawing.Size(434, 188)
        Me.TabEntityBaseMail.TabIndex = 1
        Me.TabEntityBaseMail.Text = "Email"
        Me.TabEntityBaseMail.UseVisualStyleBackColor = True
        Me.CntEmailEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CntEmailEditor.Email = Nothing
        Me.CntEmailEditor.Location = New System.Drawing.Point(3, 3)
        Me.CntEmailEditor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CntEmailEditor.Name = "CntEmailEditor"
        Me.CntEmailEditor.Size = New System.Drawing.Size(428, 183)
        Me.CntEmailEditor.TabIndex = 0
        Me.AllowClone = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(442, 271)
        Me.DeleteImage = CType(resources.GetObject("$this.DeleteImage"), System.Drawing.Bitmap)
        Me.EntityBaseName = "email"
        Me.MaximumSize = New System.Drawing.Size(450, 299)
        Me.MinimumSize = New System.Drawing.Size(450, 299)
        Me.Name = "FrmEmail"
        Me.NewImage = CType(resources.GetObject("$this.NewImage"), System.Drawing.Bitmap)
        Me.TabEnitity.ResumeLayout(False)
        Me.TabEntityBaseMail.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
End Namespace
