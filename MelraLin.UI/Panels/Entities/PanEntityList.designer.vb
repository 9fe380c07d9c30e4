Namespace Panels.Entities
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanEntityList(Of T As MelraLin.Domain.Entities.EntityBase)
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
        Me.PanLoading = New System.Windows.Forms.Panel()
        Me.LblListCount = New System.Windows.Forms.Label()
        Me.LblTimeDependant = New System.Windows.Forms.Label()
        Me.LblCustomList = New System.Windows.Forms.Label()
        Me.LblLoading = New System.Windows.Forms.Label()
        Me.PrbLoading = New System.Windows.Forms.ProgressBar()
        Me.CmsTabHeader = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CmsTabHeaderClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsTabHeaderCloseAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsTabHeaderSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsTabHeaderRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanLoading.SuspendLayout()
        Me.CmsTabHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanLoading
        '
        Me.PanLoading.Controls.Add(Me.LblListCount)
        Me.PanLoading.Controls.Add(Me.LblTimeDependant)
        Me.PanLoading.Controls.Add(Me.LblCustomList)
        Me.PanLoading.Controls.Add(Me.LblLoading)
        Me.PanLoading.Controls.Add(Me.PrbLoading)
        Me.PanLoading.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanLoading.Location = New System.Drawing.Point(0, 257)
        Me.PanLoading.Name = "PanLoading"
        Me.PanLoading.Size = New System.Drawing.Size(292, 15)
        Me.PanLoading.TabIndex = 2
        '
        'LblListCount
        '
        Me.LblListCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblListCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblListCount.Location = New System.Drawing.Point(163, 0)
        Me.LblListCount.Name = "LblListCount"
        Me.LblListCount.Size = New System.Drawing.Size(70, 15)
        Me.LblListCount.TabIndex = 6
        Me.LblListCount.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblTimeDependant
        '
        Me.LblTimeDependant.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTimeDependant.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTimeDependant.Location = New System.Drawing.Point(132, 0)
        Me.LblTimeDependant.Name = "LblTimeDependant"
        Me.LblTimeDependant.Size = New System.Drawing.Size(15, 15)
        Me.LblTimeDependant.TabIndex = 5
        '
        'LblCustomList
        '
        Me.LblCustomList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCustomList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCustomList.Location = New System.Drawing.Point(147, 0)
        Me.LblCustomList.Name = "LblCustomList"
        Me.LblCustomList.Size = New System.Drawing.Size(15, 15)
        Me.LblCustomList.TabIndex = 4
        '
        'LblLoading
        '
        Me.LblLoading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblLoading.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLoading.Location = New System.Drawing.Point(233, 0)
        Me.LblLoading.Name = "LblLoading"
        Me.LblLoading.Size = New System.Drawing.Size(60, 15)
        Me.LblLoading.TabIndex = 3
        Me.LblLoading.Text = "0 ms"
        '
        'PrbLoading
        '
        Me.PrbLoading.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrbLoading.BackColor = System.Drawing.SystemColors.Control
        Me.PrbLoading.Location = New System.Drawing.Point(0, 0)
        Me.PrbLoading.Name = "PrbLoading"
        Me.PrbLoading.Size = New System.Drawing.Size(132, 15)
        Me.PrbLoading.TabIndex = 2
        '
        'CmsTabHeader
        '
        Me.CmsTabHeader.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmsTabHeaderClose, Me.CmsTabHeaderCloseAll, Me.CmsTabHeaderSep1, Me.CmsTabHeaderRefresh})
        Me.CmsTabHeader.Name = "CmsTabHeader"
        Me.CmsTabHeader.Size = New System.Drawing.Size(162, 76)
        '
        'CmsTabHeaderClose
        '
        Me.CmsTabHeaderClose.Name = "CmsTabHeaderClose"
        Me.CmsTabHeaderClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.CmsTabHeaderClose.Size = New System.Drawing.Size(161, 22)
        Me.CmsTabHeaderClose.Text = "Close"
        '
        'CmsTabHeaderCloseAll
        '
        Me.CmsTabHeaderCloseAll.Name = "CmsTabHeaderCloseAll"
        Me.CmsTabHeaderCloseAll.Size = New System.Drawing.Size(161, 22)
        Me.CmsTabHeaderCloseAll.Text = "Close all but this"
        '
        'CmsTabHeaderSep1
        '
        Me.CmsTabHeaderSep1.Name = "CmsTabHeaderSep1"
        Me.CmsTabHeaderSep1.Size = New System.Drawing.Size(158, 6)
        '
        'CmsTabHeaderRefresh
        '
        Me.CmsTabHeaderRefresh.Name = "CmsTabHeaderRefresh"
        Me.CmsTabHeaderRefresh.ShortcutKeyDisplayString = "F5"
        Me.CmsTabHeaderRefresh.Size = New System.Drawing.Size(161, 22)
        Me.CmsTabHeaderRefresh.Text = "Refresh"
        '
        'PanEntityList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 272)
        Me.Controls.Add(Me.PanLoading)
        Me.DockAreas = CType(((((WeifenLuo.WinFormsUI.Docking.DockAreas.DockLeft Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockRight) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockTop) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockBottom) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "PanEntityList"
        Me.TabPageContextMenuStrip = Me.CmsTabHeader
        Me.Text = "Entities"
        Me.PanLoading.ResumeLayout(False)
        Me.CmsTabHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanLoading As System.Windows.Forms.Panel
    Friend WithEvents LblLoading As System.Windows.Forms.Label
    Friend WithEvents PrbLoading As System.Windows.Forms.ProgressBar
    Friend WithEvents LblCustomList As System.Windows.Forms.Label
    Friend WithEvents LblTimeDependant As System.Windows.Forms.Label
    Friend WithEvents CmsTabHeader As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CmsTabHeaderClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsTabHeaderCloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmsTabHeaderSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmsTabHeaderRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblListCount As System.Windows.Forms.Label
End Class
End Namespace
