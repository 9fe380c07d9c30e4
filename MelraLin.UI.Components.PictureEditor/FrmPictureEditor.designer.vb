<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPictureEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPictureEditor))
        Me.StaEditor = New System.Windows.Forms.StatusStrip()
        Me.StaEditorSep1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaEditorSourceSize = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaEditorCropSize = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaEditorSelectionSize = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TlbEditor = New System.Windows.Forms.ToolStrip()
        Me.TlbEditorAccept = New System.Windows.Forms.ToolStripButton()
        Me.TlbEditorSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbZoomReset = New System.Windows.Forms.ToolStripButton()
        Me.TlbEditorZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TlbEditorSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbEditorSelectHand = New System.Windows.Forms.ToolStripButton()
        Me.TlbEditorSelectPicture = New System.Windows.Forms.ToolStripButton()
        Me.SpcEditor = New System.Windows.Forms.SplitContainer()
        Me.GbxSource = New System.Windows.Forms.GroupBox()
        Me.PanSource = New MelraLin.UI.Components.Controls.ExtendedBasis.PanelScrollable()
        Me.PicSource = New MelraLin.UI.Components.Controls.ExtendedBasis.PictureBoxSelectable()
        Me.GbxDestination = New System.Windows.Forms.GroupBox()
        Me.PicDestination = New MelraLin.UI.Components.Controls.ExtendedBasis.PictureBoxAutoSize()
        Me.StaEditor.SuspendLayout()
        Me.TlbEditor.SuspendLayout()
        CType(Me.SpcEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpcEditor.Panel1.SuspendLayout()
        Me.SpcEditor.Panel2.SuspendLayout()
        Me.SpcEditor.SuspendLayout()
        Me.GbxSource.SuspendLayout()
        Me.PanSource.SuspendLayout()
        CType(Me.PicSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxDestination.SuspendLayout()
        CType(Me.PicDestination, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StaEditor
        '
        resources.ApplyResources(Me.StaEditor, "StaEditor")
        Me.StaEditor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaEditorSep1, Me.StaEditorSourceSize, Me.StaEditorCropSize, Me.StaEditorSelectionSize})
        Me.StaEditor.Name = "StaEditor"
        '
        'StaEditorSep1
        '
        resources.ApplyResources(Me.StaEditorSep1, "StaEditorSep1")
        Me.StaEditorSep1.Name = "StaEditorSep1"
        Me.StaEditorSep1.Spring = True
        '
        'StaEditorSourceSize
        '
        resources.ApplyResources(Me.StaEditorSourceSize, "StaEditorSourceSize")
        Me.StaEditorSourceSize.Name = "StaEditorSourceSize"
        '
        'StaEditorCropSize
        '
        resources.ApplyResources(Me.StaEditorCropSize, "StaEditorCropSize")
        Me.StaEditorCropSize.Name = "StaEditorCropSize"
        '
        'StaEditorSelectionSize
        '
        resources.ApplyResources(Me.StaEditorSelectionSize, "StaEditorSelectionSize")
        Me.StaEditorSelectionSize.Name = "StaEditorSelectionSize"
        '
        'TlbEditor
        '
        resources.ApplyResources(Me.TlbEditor, "TlbEditor")
        Me.TlbEditor.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbEditor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbEditorAccept, Me.TlbEditorSep1, Me.TlbZoomReset, Me.TlbEditorZoomIn, Me.ToolStripButton1, Me.TlbEditorSep2, Me.TlbEditorSelectHand, Me.TlbEditorSelectPicture})
        Me.TlbEditor.Name = "TlbEditor"
        '
        'TlbEditorAccept
        '
        resources.ApplyResources(Me.TlbEditorAccept, "TlbEditorAccept")
        Me.TlbEditorAccept.Name = "TlbEditorAccept"
        '
        'TlbEditorSep1
        '
        resources.ApplyResources(Me.TlbEditorSep1, "TlbEditorSep1")
        Me.TlbEditorSep1.Name = "TlbEditorSep1"
        '
        'TlbZoomReset
        '
        resources.ApplyResources(Me.TlbZoomReset, "TlbZoomReset")
        Me.TlbZoomReset.Name = "TlbZoomReset"
        '
        'TlbEditorZoomIn
        '
        resources.ApplyResources(Me.TlbEditorZoomIn, "TlbEditorZoomIn")
        Me.TlbEditorZoomIn.Name = "TlbEditorZoomIn"
        '
        'ToolStripButton1
        '
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'TlbEditorSep2
        '
        resources.ApplyResources(Me.TlbEditorSep2, "TlbEditorSep2")
        Me.TlbEditorSep2.Name = "TlbEditorSep2"
        '
        'TlbEditorSelectHand
        '
        resources.ApplyResources(Me.TlbEditorSelectHand, "TlbEditorSelectHand")
        Me.TlbEditorSelectHand.Checked = True
        Me.TlbEditorSelectHand.CheckOnClick = True
        Me.TlbEditorSelectHand.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TlbEditorSelectHand.Name = "TlbEditorSelectHand"
        '
        'TlbEditorSelectPicture
        '
        resources.ApplyResources(Me.TlbEditorSelectPicture, "TlbEditorSelectPicture")
        Me.TlbEditorSelectPicture.CheckOnClick = True
        Me.TlbEditorSelectPicture.Name = "TlbEditorSelectPicture"
        '
        'SpcEditor
        '
        resources.ApplyResources(Me.SpcEditor, "SpcEditor")
        Me.SpcEditor.Name = "SpcEditor"
        '
        'SpcEditor.Panel1
        '
        resources.ApplyResources(Me.SpcEditor.Panel1, "SpcEditor.Panel1")
        Me.SpcEditor.Panel1.Controls.Add(Me.GbxSource)
        '
        'SpcEditor.Panel2
        '
        resources.ApplyResources(Me.SpcEditor.Panel2, "SpcEditor.Panel2")
        Me.SpcEditor.Panel2.Controls.Add(Me.GbxDestination)
        '
        'GbxSource
        '
        resources.ApplyResources(Me.GbxSource, "GbxSource")
        Me.GbxSource.Controls.Add(Me.PanSource)
        Me.GbxSource.Name = "GbxSource"
        Me.GbxSource.TabStop = False
        '
        'PanSource
        '
        resources.ApplyResources(Me.PanSource, "PanSource")
        Me.PanSource.Controls.Add(Me.PicSource)
        Me.PanSource.EnableScrollingHand = True
        Me.PanSource.Name = "PanSource"
        '
        'PicSource
        '
        resources.ApplyResources(Me.PicSource, "PicSource")
        Me.PicSource.EnableCropping = False
        Me.PicSource.Name = "PicSource"
        Me.PicSource.TabStop = False
        '
        'GbxDestination
        '
        resources.ApplyResources(Me.GbxDestination, "GbxDestination")
        Me.GbxDestination.Controls.Add(Me.PicDestination)
        Me.GbxDestination.Name = "GbxDestination"
        Me.GbxDestination.TabStop = False
        '
        'PicDestination
        '
        resources.ApplyResources(Me.PicDestination, "PicDestination")
        Me.PicDestination.Name = "PicDestination"
        Me.PicDestination.TabStop = False
        '
        'FrmPictureEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SpcEditor)
        Me.Controls.Add(Me.TlbEditor)
        Me.Controls.Add(Me.StaEditor)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "FrmPictureEditor"
        Me.StaEditor.ResumeLayout(false)
        Me.StaEditor.PerformLayout
        Me.TlbEditor.ResumeLayout(false)
        Me.TlbEditor.PerformLayout
        Me.SpcEditor.Panel1.ResumeLayout(false)
        Me.SpcEditor.Panel2.ResumeLayout(false)
        CType(Me.SpcEditor, System.ComponentModel.ISupportInitialize).EndInit
        Me.SpcEditor.ResumeLayout(false)
        Me.GbxSource.ResumeLayout(false)
        Me.PanSource.ResumeLayout(false)
        CType(Me.PicSource, System.ComponentModel.ISupportInitialize).EndInit
        Me.GbxDestination.ResumeLayout(false)
        Me.GbxDestination.PerformLayout
        CType(Me.PicDestination, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents StaEditor As System.Windows.Forms.StatusStrip
    Friend WithEvents TlbEditor As System.Windows.Forms.ToolStrip
    Friend WithEvents TlbEditorAccept As System.Windows.Forms.ToolStripButton
    Friend WithEvents SpcEditor As System.Windows.Forms.SplitContainer
    Friend WithEvents GbxSource As System.Windows.Forms.GroupBox
    Friend WithEvents GbxDestination As System.Windows.Forms.GroupBox
    Friend WithEvents TlbEditorSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbEditorZoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbEditorSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbEditorSelectHand As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbEditorSelectPicture As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbZoomReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents StaEditorSep1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StaEditorSourceSize As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StaEditorCropSize As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StaEditorSelectionSize As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PanSource As MelraLin.UI.Components.Controls.ExtendedBasis.PanelScrollable
    Friend WithEvents PicSource As MelraLin.UI.Components.Controls.ExtendedBasis.PictureBoxSelectable
    Friend WithEvents PicDestination As MelraLin.UI.Components.Controls.ExtendedBasis.PictureBoxAutoSize
End Class
