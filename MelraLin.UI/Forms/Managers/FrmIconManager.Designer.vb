Namespace Forms.Managers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIconManager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIconManager))
        Me.StaIcon = New System.Windows.Forms.StatusStrip()
        Me.StaIconSep1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaIconCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaIconIsDirty = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TlbIcon = New System.Windows.Forms.ToolStrip()
        Me.TlbIconNew = New System.Windows.Forms.ToolStripButton()
        Me.TlbIconDelete = New System.Windows.Forms.ToolStripButton()
        Me.TlbIconSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbIconRefresh = New System.Windows.Forms.ToolStripButton()
        Me.TlbIconSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbIconRename = New System.Windows.Forms.ToolStripButton()
        Me.TlbIconChangeIcon = New System.Windows.Forms.ToolStripButton()
        Me.TlbIconDefaults = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TlbIconDefaultsDirectory = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbIconDefaultsContactGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbIconDefaultCompanyGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbIconDefaultsSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbIconDefaultsFavorite = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbIconDefaultsCake = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.TlpIcon = New System.Windows.Forms.TableLayoutPanel()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.LstIcons = New System.Windows.Forms.ListView()
        Me.ClnName = New System.Windows.Forms.ColumnHeader()
        Me.ClnDefault = New System.Windows.Forms.ColumnHeader()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.StaIcon.SuspendLayout()
        Me.TlbIcon.SuspendLayout()
        Me.TlpIcon.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StaIcon
        '
        resources.ApplyResources(Me.StaIcon, "StaIcon")
        Me.StaIcon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaIconSep1, Me.StaIconCount, Me.StaIconIsDirty})
        Me.StaIcon.Name = "StaIcon"
        '
        'StaIconSep1
        '
        resources.ApplyResources(Me.StaIconSep1, "StaIconSep1")
        Me.StaIconSep1.Name = "StaIconSep1"
        Me.StaIconSep1.Spring = True
        '
        'StaIconCount
        '
        resources.ApplyResources(Me.StaIconCount, "StaIconCount")
        Me.StaIconCount.Name = "StaIconCount"
        '
        'StaIconIsDirty
        '
        resources.ApplyResources(Me.StaIconIsDirty, "StaIconIsDirty")
        Me.StaIconIsDirty.Name = "StaIconIsDirty"
        '
        'TlbIcon
        '
        resources.ApplyResources(Me.TlbIcon, "TlbIcon")
        Me.TlbIcon.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbIcon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbIconNew, Me.TlbIconDelete, Me.TlbIconSep1, Me.TlbIconRefresh, Me.TlbIconSep2, Me.TlbIconRename, Me.TlbIconChangeIcon, Me.TlbIconDefaults})
        Me.TlbIcon.Name = "TlbIcon"
        '
        'TlbIconNew
        '
        resources.ApplyResources(Me.TlbIconNew, "TlbIconNew")
        Me.TlbIconNew.Name = "TlbIconNew"
        '
        'TlbIconDelete
        '
        resources.ApplyResources(Me.TlbIconDelete, "TlbIconDelete")
        Me.TlbIconDelete.Name = "TlbIconDelete"
        '
        'TlbIconSep1
        '
        resources.ApplyResources(Me.TlbIconSep1, "TlbIconSep1")
        Me.TlbIconSep1.Name = "TlbIconSep1"
        '
        'TlbIconRefresh
        '
        resources.ApplyResources(Me.TlbIconRefresh, "TlbIconRefresh")
        Me.TlbIconRefresh.Name = "TlbIconRefresh"
        '
        'TlbIconSep2
        '
        resources.ApplyResources(Me.TlbIconSep2, "TlbIconSep2")
        Me.TlbIconSep2.Name = "TlbIconSep2"
        '
        'TlbIconRename
        '
        resources.ApplyResources(Me.TlbIconRename, "TlbIconRename")
        Me.TlbIconRename.Name = "TlbIconRename"
        '
        'TlbIconChangeIcon
        '
        resources.ApplyResources(Me.TlbIconChangeIcon, "TlbIconChangeIcon")
        Me.TlbIconChangeIcon.Name = "TlbIconChangeIcon"
        '
        'TlbIconDefaults
        '
        resources.ApplyResources(Me.TlbIconDefaults, "TlbIconDefaults")
        Me.TlbIconDefaults.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbIconDefaultsDirectory, Me.TlbIconDefaultsContactGroup, Me.TlbIconDefaultCompanyGroup, Me.TlbIconDefaultsSep1, Me.TlbIconDefaultsFavorite, Me.TlbIconDefaultsCake})
        Me.TlbIconDefaults.Name = "TlbIconDefaults"
        '
        'TlbIconDefaultsDirectory
        '
        resources.ApplyResources(Me.TlbIconDefaultsDirectory, "TlbIconDefaultsDirectory")
        Me.TlbIconDefaultsDirectory.CheckOnClick = True
        Me.TlbIconDefaultsDirectory.Name = "TlbIconDefaultsDirectory"
        '
        'TlbIconDefaultsContactGroup
        '
        resources.ApplyResources(Me.TlbIconDefaultsContactGroup, "TlbIconDefaultsContactGroup")
        Me.TlbIconDefaultsContactGroup.CheckOnClick = True
        Me.TlbIconDefaultsContactGroup.Name = "TlbIconDefaultsContactGroup"
        '
        'TlbIconDefaultCompanyGroup
        '
        resources.ApplyResources(Me.TlbIconDefaultCompanyGroup, "TlbIconDefaultCompanyGroup")
        Me.TlbIconDefaultCompanyGroup.CheckOnClick = True
        Me.TlbIconDefaultCompanyGroup.Name = "TlbIconDefaultCompanyGroup"
        '
        'TlbIconDefaultsSep1
        '
        resources.ApplyResources(Me.TlbIconDefaultsSep1, "TlbIconDefaultsSep1")
        Me.TlbIconDefaultsSep1.Name = "TlbIconDefaultsSep1"
        '
        'TlbIconDefaultsFavorite
        '
        resources.ApplyResources(Me.TlbIconDefaultsFavorite, "TlbIconDefaultsFavorite")
        Me.TlbIconDefaultsFavorite.Name = "TlbIconDefaultsFavorite"
        '
        'TlbIconDefaultsCake
        '
        resources.ApplyResources(Me.TlbIconDefaultsCake, "TlbIconDefaultsCake")
        Me.TlbIconDefaultsCake.Name = "TlbIconDefaultsCake"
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
        'TlpIcon
        '
        resources.ApplyResources(Me.TlpIcon, "TlpIcon")
        Me.TlpIcon.Controls.Add(Me.LblDescription, 0, 0)
        Me.TlpIcon.Controls.Add(Me.LstIcons, 0, 1)
        Me.TlpIcon.Name = "TlpIcon"
        '
        'LblDescription
        '
        resources.ApplyResources(Me.LblDescription, "LblDescription")
        Me.LblDescription.Name = "LblDescription"
        '
        'LstIcons
        '
        resources.ApplyResources(Me.LstIcons, "LstIcons")
        Me.LstIcons.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClnName, Me.ClnDefault})
        Me.LstIcons.FullRowSelect = True
        Me.LstIcons.GridLines = True
        Me.LstIcons.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LstIcons.HideSelection = False
        Me.LstIcons.LabelEdit = True
        Me.LstIcons.MultiSelect = False
        Me.LstIcons.Name = "LstIcons"
        Me.LstIcons.UseCompatibleStateImageBehavior = False
        Me.LstIcons.View = System.Windows.Forms.View.Details
        '
        'ClnName
        '
        resources.ApplyResources(Me.ClnName, "ClnName")
        '
        'ClnDefault
        '
        resources.ApplyResources(Me.ClnDefault, "ClnDefault")
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'FrmIconManager
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TlpIcon)
        Me.Controls.Add(Me.PicImage)
        Me.Controls.Add(Me.StaIcon)
        Me.Controls.Add(Me.TlbIcon)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.KeyPreview = True
        Me.Name = "FrmIconManager"
        Me.StaIcon.ResumeLayout(False)
        Me.StaIcon.PerformLayout()
        Me.TlbIcon.ResumeLayout(False)
        Me.TlbIcon.PerformLayout()
        Me.TlpIcon.ResumeLayout(False)
        Me.TlpIcon.PerformLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaIcon As System.Windows.Forms.StatusStrip
    Friend WithEvents StaIconSep1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StaIconCount As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents StaIconIsDirty As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TlbIcon As System.Windows.Forms.ToolStrip
    Protected WithEvents TlbIconNew As System.Windows.Forms.ToolStripButton
    Protected WithEvents TlbIconDelete As System.Windows.Forms.ToolStripButton
    Protected WithEvents TlbIconSep1 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents TlbIconRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbIconSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbIconRename As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbIconChangeIcon As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents TlpIcon As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents LstIcons As System.Windows.Forms.ListView
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents ClnName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ClnDefault As System.Windows.Forms.ColumnHeader
    Friend WithEvents TlbIconDefaults As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TlbIconDefaultsDirectory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbIconDefaultsContactGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbIconDefaultCompanyGroup As ToolStripMenuItem
    Friend WithEvents TlbIconDefaultsSep1 As ToolStripSeparator
    Friend WithEvents TlbIconDefaultsFavorite As ToolStripMenuItem
    Friend WithEvents TlbIconDefaultsCake As ToolStripMenuItem
End Class
End Namespace
