Namespace Forms.Managers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTagManager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTagManager))
        Me.LstTags = New System.Windows.Forms.ListView()
        Me.ClnName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PicImage = CType(New System.Windows.Forms.PictureBox(), System.Windows.Forms.PictureBox)
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.TlpTag = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.TlbTag = New System.Windows.Forms.ToolStrip()
        Me.TlbTagNew = New System.Windows.Forms.ToolStripButton()
        Me.TlbTagDelete = New System.Windows.Forms.ToolStripButton()
        Me.TlbTagSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbTagRefresh = New System.Windows.Forms.ToolStripButton()
        Me.TlbTagSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbTagRename = New System.Windows.Forms.ToolStripButton()
        Me.StaTag = New System.Windows.Forms.StatusStrip()
        Me.StaTagSep1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaTagCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaTagIsDirty = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TlpTag.SuspendLayout()
        Me.TlbTag.SuspendLayout()
        Me.StaTag.SuspendLayout()
        Me.SuspendLayout()
        '
        'LstTags
        '
        resources.ApplyResources(Me.LstTags, "LstTags")
        Me.LstTags.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClnName})
        Me.LstTags.FullRowSelect = True
        Me.LstTags.GridLines = True
        Me.LstTags.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LstTags.HideSelection = False
        Me.LstTags.LabelEdit = True
        Me.LstTags.MultiSelect = False
        Me.LstTags.Name = "LstTags"
        Me.LstTags.UseCompatibleStateImageBehavior = False
        Me.LstTags.View = System.Windows.Forms.View.Details
        '
        'ClnName
        '
        resources.ApplyResources(Me.ClnName, "ClnName")
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'LblDescription
        '
        resources.ApplyResources(Me.LblDescription, "LblDescription")
        Me.LblDescription.Name = "LblDescription"
        '
        'TlpTag
        '
        resources.ApplyResources(Me.TlpTag, "TlpTag")
        Me.TlpTag.Controls.Add(Me.LblDescription, 0, 0)
        Me.TlpTag.Controls.Add(Me.LstTags, 0, 1)
        Me.TlpTag.Name = "TlpTag"
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        resources.ApplyResources(Me.BtnOk, "BtnOk")
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'TlbTag
        '
        resources.ApplyResources(Me.TlbTag, "TlbTag")
        Me.TlbTag.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbTag.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbTagNew, Me.TlbTagDelete, Me.TlbTagSep1, Me.TlbTagRefresh, Me.TlbTagSep2, Me.TlbTagRename})
        Me.TlbTag.Name = "TlbTag"
        '
        'TlbTagNew
        '
        resources.ApplyResources(Me.TlbTagNew, "TlbTagNew")
        Me.TlbTagNew.Name = "TlbTagNew"
        '
        'TlbTagDelete
        '
        resources.ApplyResources(Me.TlbTagDelete, "TlbTagDelete")
        Me.TlbTagDelete.Name = "TlbTagDelete"
        '
        'TlbTagSep1
        '
        resources.ApplyResources(Me.TlbTagSep1, "TlbTagSep1")
        Me.TlbTagSep1.Name = "TlbTagSep1"
        '
        'TlbTagRefresh
        '
        resources.ApplyResources(Me.TlbTagRefresh, "TlbTagRefresh")
        Me.TlbTagRefresh.Name = "TlbTagRefresh"
        '
        'TlbTagSep2
        '
        resources.ApplyResources(Me.TlbTagSep2, "TlbTagSep2")
        Me.TlbTagSep2.Name = "TlbTagSep2"
        '
        'TlbTagRename
        '
        resources.ApplyResources(Me.TlbTagRename, "TlbTagRename")
        Me.TlbTagRename.Name = "TlbTagRename"
        '
        'StaTag
        '
        resources.ApplyResources(Me.StaTag, "StaTag")
        Me.StaTag.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaTagSep1, Me.StaTagCount, Me.StaTagIsDirty})
        Me.StaTag.Name = "StaTag"
        '
        'StaTagSep1
        '
        resources.ApplyResources(Me.StaTagSep1, "StaTagSep1")
        Me.StaTagSep1.Name = "StaTagSep1"
        Me.StaTagSep1.Spring = True
        '
        'StaTagCount
        '
        resources.ApplyResources(Me.StaTagCount, "StaTagCount")
        Me.StaTagCount.Name = "StaTagCount"
        '
        'StaTagIsDirty
        '
        resources.ApplyResources(Me.StaTagIsDirty, "StaTagIsDirty")
        Me.StaTagIsDirty.Name = "StaTagIsDirty"
        '
        'FrmTagManager
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.StaTag)
        Me.Controls.Add(Me.TlbTag)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.TlpTag)
        Me.Controls.Add(Me.PicImage)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTagManager"
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TlpTag.ResumeLayout(False)
        Me.TlpTag.PerformLayout()
        Me.TlbTag.ResumeLayout(False)
        Me.TlbTag.PerformLayout()
        Me.StaTag.ResumeLayout(False)
        Me.StaTag.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LstTags As System.Windows.Forms.ListView
    Friend WithEvents ClnName As System.Windows.Forms.ColumnHeader
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents TlpTag As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents TlbTag As System.Windows.Forms.ToolStrip
    Protected WithEvents TlbTagNew As System.Windows.Forms.ToolStripButton
    Protected WithEvents TlbTagDelete As System.Windows.Forms.ToolStripButton
    Protected WithEvents TlbTagSep1 As System.Windows.Forms.ToolStripSeparator
    Protected WithEvents TlbTagRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbTagSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbTagRename As System.Windows.Forms.ToolStripButton
    Friend WithEvents StaTag As System.Windows.Forms.StatusStrip
    Friend WithEvents StaTagSep1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StaTagCount As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents StaTagIsDirty As System.Windows.Forms.ToolStripStatusLabel
End Class
End Namespace
