Namespace Forms.Managers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmColumnSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmColumnSettings))
        Me.TlbColumn = New System.Windows.Forms.ToolStrip
        Me.TlbColumnRefresh = New System.Windows.Forms.ToolStripButton
        Me.TlbColumnSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.TlbColumnRestoreDefault = New System.Windows.Forms.ToolStripButton
        Me.StaColumn = New System.Windows.Forms.StatusStrip
        Me.StaColumnSep1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StaColumnIsDirty = New System.Windows.Forms.ToolStripStatusLabel
        Me.BtnOk = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.TabColumn = New System.Windows.Forms.TabControl
        Me.TabColumnContactDefault = New System.Windows.Forms.TabPage
        Me.CntColumnEditorContact = New MelraLin.UI.UserControls.Edit.ColumnEditor
        Me.CntSortEditorContact = New MelraLin.UI.UserControls.Edit.SortEditor
        Me.TabColumnCompanyDefault = New System.Windows.Forms.TabPage
        Me.CntColumnEditorCompany = New MelraLin.UI.UserControls.Edit.ColumnEditor
        Me.CntSortEditorCompany = New MelraLin.UI.UserControls.Edit.SortEditor
        Me.TlbColumn.SuspendLayout()
        Me.StaColumn.SuspendLayout()
        Me.TabColumn.SuspendLayout()
        Me.TabColumnContactDefault.SuspendLayout()
        Me.TabColumnCompanyDefault.SuspendLayout()
        Me.SuspendLayout()
        '
        'TlbColumn
        '
        resources.ApplyResources(Me.TlbColumn, "TlbColumn")
        Me.TlbColumn.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbColumn.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbColumnRefresh, Me.TlbColumnSep2, Me.TlbColumnRestoreDefault})
        Me.TlbColumn.Name = "TlbColumn"
        '
        'TlbColumnRefresh
        '
        resources.ApplyResources(Me.TlbColumnRefresh, "TlbColumnRefresh")
        Me.TlbColumnRefresh.Name = "TlbColumnRefresh"
        '
        'TlbColumnSep2
        '
        resources.ApplyResources(Me.TlbColumnSep2, "TlbColumnSep2")
        Me.TlbColumnSep2.Name = "TlbColumnSep2"
        '
        'TlbColumnRestoreDefault
        '
        resources.ApplyResources(Me.TlbColumnRestoreDefault, "TlbColumnRestoreDefault")
        Me.TlbColumnRestoreDefault.Name = "TlbColumnRestoreDefault"
        '
        'StaColumn
        '
        resources.ApplyResources(Me.StaColumn, "StaColumn")
        Me.StaColumn.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaColumnSep1, Me.StaColumnIsDirty})
        Me.StaColumn.Name = "StaColumn"
        Me.StaColumn.SizingGrip = False
        '
        'StaColumnSep1
        '
        resources.ApplyResources(Me.StaColumnSep1, "StaColumnSep1")
        Me.StaColumnSep1.Name = "StaColumnSep1"
        Me.StaColumnSep1.Spring = True
        '
        'StaColumnIsDirty
        '
        resources.ApplyResources(Me.StaColumnIsDirty, "StaColumnIsDirty")
        Me.StaColumnIsDirty.Name = "StaColumnIsDirty"
        '
        'BtnOk
        '
        resources.ApplyResources(Me.BtnOk, "BtnOk")
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'TabColumn
        '
        resources.ApplyResources(Me.TabColumn, "TabColumn")
        Me.TabColumn.Controls.Add(Me.TabColumnContactDefault)
        Me.TabColumn.Controls.Add(Me.TabColumnCompanyDefault)
        Me.TabColumn.Name = "TabColumn"
        Me.TabColumn.SelectedIndex = 0
        '
        'TabColumnContactDefault
        '
        resources.ApplyResources(Me.TabColumnContactDefault, "TabColumnContactDefault")
        Me.TabColumnContactDefault.Controls.Add(Me.CntColumnEditorContact)
        Me.TabColumnContactDefault.Controls.Add(Me.CntSortEditorContact)
        Me.TabColumnContactDefault.Name = "TabColumnContactDefault"
        Me.TabColumnContactDefault.UseVisualStyleBackColor = True
        '
        'CntColumnEditorContact
        '
        resources.ApplyResources(Me.CntColumnEditorContact, "CntColumnEditorContact")
        Me.CntColumnEditorContact.Columns = Nothing
        Me.CntColumnEditorContact.EntityType = MelraLin.UI.UserControls.Edit.ColumnEditor.SupportedEntities.Contact
        Me.CntColumnEditorContact.Image = CType(resources.GetObject("CntColumnEditorContact.Image"), System.Drawing.Image)
        Me.CntColumnEditorContact.Name = "CntColumnEditorContact"
        Me.CntColumnEditorContact.SortColumn = Nothing
        Me.CntColumnEditorContact.SortOrder = System.ComponentModel.ListSortDirection.Ascending
        '
        'CntSortEditorContact
        '
        resources.ApplyResources(Me.CntSortEditorContact, "CntSortEditorContact")
        Me.CntSortEditorContact.Columnable = Nothing
        Me.CntSortEditorContact.Name = "CntSortEditorContact"
        '
        'TabColumnCompanyDefault
        '
        resources.ApplyResources(Me.TabColumnCompanyDefault, "TabColumnCompanyDefault")
        Me.TabColumnCompanyDefault.Controls.Add(Me.CntColumnEditorCompany)
        Me.TabColumnCompanyDefault.Controls.Add(Me.CntSortEditorCompany)
        Me.TabColumnCompanyDefault.Name = "TabColumnCompanyDefault"
        Me.TabColumnCompanyDefault.UseVisualStyleBackColor = True
        '
        'CntColumnEditorCompany
        '
        resources.ApplyResources(Me.CntColumnEditorCompany, "CntColumnEditorCompany")
        Me.CntColumnEditorCompany.Columns = Nothing
        Me.CntColumnEditorCompany.EntityType = MelraLin.UI.UserControls.Edit.ColumnEditor.SupportedEntities.Company
        Me.CntColumnEditorCompany.Image = CType(resources.GetObject("CntColumnEditorCompany.Image"), System.Drawing.Image)
        Me.CntColumnEditorCompany.Name = "CntColumnEditorCompany"
        Me.CntColumnEditorCompany.SortColumn = Nothing
        Me.CntColumnEditorCompany.SortOrder = System.ComponentModel.ListSortDirection.Ascending
        '
        'CntSortEditorCompany
        '
        resources.ApplyResources(Me.CntSortEditorCompany, "CntSortEditorCompany")
        Me.CntSortEditorCompany.Columnable = Nothing
        Me.CntSortEditorCompany.Name = "CntSortEditorCompany"
        '
        'FrmColumnSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabColumn)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.StaColumn)
        Me.Controls.Add(Me.TlbColumn)
        Me.MinimizeBox = False
        Me.KeyPreview = True
        Me.Name = "FrmColumnSettings"
        Me.TlbColumn.ResumeLayout(False)
        Me.TlbColumn.PerformLayout()
        Me.StaColumn.ResumeLayout(False)
        Me.StaColumn.PerformLayout()
        Me.TabColumn.ResumeLayout(False)
        Me.TabColumnContactDefault.ResumeLayout(False)
        Me.TabColumnCompanyDefault.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TlbColumn As System.Windows.Forms.ToolStrip
    Protected WithEvents TlbColumnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbColumnSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbColumnRestoreDefault As System.Windows.Forms.ToolStripButton
    Friend WithEvents StaColumn As System.Windows.Forms.StatusStrip
    Friend WithEvents StaColumnSep1 As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents StaColumnIsDirty As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents TabColumn As System.Windows.Forms.TabControl
    Friend WithEvents TabColumnContactDefault As System.Windows.Forms.TabPage
    Friend WithEvents CntColumnEditorContact As MelraLin.UI.UserControls.Edit.ColumnEditor
    Friend WithEvents CntSortEditorContact As MelraLin.UI.UserControls.Edit.SortEditor
    Friend WithEvents TabColumnCompanyDefault As System.Windows.Forms.TabPage
    Friend WithEvents CntColumnEditorCompany As MelraLin.UI.UserControls.Edit.ColumnEditor
    Friend WithEvents CntSortEditorCompany As MelraLin.UI.UserControls.Edit.SortEditor
End Class
End Namespace
