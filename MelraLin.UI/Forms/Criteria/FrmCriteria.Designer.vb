Namespace Forms.Criteria
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCriteria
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCriteria))
        Me.TabEnitity = New System.Windows.Forms.TabControl()
        Me.TabEntityGeneral = New System.Windows.Forms.TabPage()
        Me.GbxGeneral = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblParameters = New System.Windows.Forms.Label()
        Me.LblOperator = New System.Windows.Forms.Label()
        Me.LblField = New System.Windows.Forms.Label()
        Me.CmbField = New System.Windows.Forms.ComboBox()
        Me.GbxSep1 = New System.Windows.Forms.GroupBox()
        Me.CmbOperator = New System.Windows.Forms.ComboBox()
        Me.PrgParameters = New System.Windows.Forms.PropertyGrid()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.StaEntityBase = New System.Windows.Forms.StatusStrip()
        Me.StaEntityBaseSep1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaEntityBaseIsDirty = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TlbEntityBase = New System.Windows.Forms.ToolStrip()
        Me.TlbEntityBaseNew = New System.Windows.Forms.ToolStripButton()
        Me.TlbEntityBaseSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbEntityBaseSaveAndNew = New System.Windows.Forms.ToolStripButton()
        Me.TlbEntityBaseSave = New System.Windows.Forms.ToolStripButton()
        Me.TabEnitity.SuspendLayout()
        Me.TabEntityGeneral.SuspendLayout()
        Me.GbxGeneral.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StaEntityBase.SuspendLayout()
        Me.TlbEntityBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabEnitity
        '
        Me.TabEnitity.Controls.Add(Me.TabEntityGeneral)
        resources.ApplyResources(Me.TabEnitity, "TabEnitity")
        Me.TabEnitity.Name = "TabEnitity"
        Me.TabEnitity.SelectedIndex = 0
        '
        'TabEntityGeneral
        '
        Me.TabEntityGeneral.Controls.Add(Me.GbxGeneral)
        resources.ApplyResources(Me.TabEntityGeneral, "TabEntityGeneral")
        Me.TabEntityGeneral.Name = "TabEntityGeneral"
        Me.TabEntityGeneral.UseVisualStyleBackColor = True
        '
        'GbxGeneral
        '
        Me.GbxGeneral.Controls.Add(Me.TableLayoutPanel1)
        Me.GbxGeneral.Controls.Add(Me.PicImage)
        resources.ApplyResources(Me.GbxGeneral, "GbxGeneral")
        Me.GbxGeneral.Name = "GbxGeneral"
        Me.GbxGeneral.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.LblParameters, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LblOperator, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblField, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CmbField, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GbxSep1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CmbOperator, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PrgParameters, 1, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'LblParameters
        '
        resources.ApplyResources(Me.LblParameters, "LblParameters")
        Me.LblParameters.Name = "LblParameters"
        '
        'LblOperator
        '
        resources.ApplyResources(Me.LblOperator, "LblOperator")
        Me.LblOperator.Name = "LblOperator"
        '
        'LblField
        '
        resources.ApplyResources(Me.LblField, "LblField")
        Me.LblField.Name = "LblField"
        '
        'CmbField
        '
        resources.ApplyResources(Me.CmbField, "CmbField")
        Me.CmbField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbField.FormattingEnabled = True
        Me.CmbField.Name = "CmbField"
        '
        'GbxSep1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.GbxSep1, 2)
        resources.ApplyResources(Me.GbxSep1, "GbxSep1")
        Me.GbxSep1.Name = "GbxSep1"
        Me.GbxSep1.TabStop = False
        '
        'CmbOperator
        '
        Me.CmbOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOperator.FormattingEnabled = True
        resources.ApplyResources(Me.CmbOperator, "CmbOperator")
        Me.CmbOperator.Name = "CmbOperator"
        '
        'PrgParameters
        '
        resources.ApplyResources(Me.PrgParameters, "PrgParameters")
        Me.PrgParameters.Name = "PrgParameters"
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'StaEntityBase
        '
        Me.StaEntityBase.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaEntityBaseSep1, Me.StaEntityBaseIsDirty})
        resources.ApplyResources(Me.StaEntityBase, "StaEntityBase")
        Me.StaEntityBase.Name = "StaEntityBase"
        Me.StaEntityBase.SizingGrip = False
        '
        'StaEntityBaseSep1
        '
        Me.StaEntityBaseSep1.Name = "StaEntityBaseSep1"
        resources.ApplyResources(Me.StaEntityBaseSep1, "StaEntityBaseSep1")
        Me.StaEntityBaseSep1.Spring = True
        '
        'StaEntityBaseIsDirty
        '
        resources.ApplyResources(Me.StaEntityBaseIsDirty, "StaEntityBaseIsDirty")
        Me.StaEntityBaseIsDirty.Name = "StaEntityBaseIsDirty"
        '
        'TlbEntityBase
        '
        resources.ApplyResources(Me.TlbEntityBase, "TlbEntityBase")
        Me.TlbEntityBase.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbEntityBase.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbEntityBaseNew, Me.TlbEntityBaseSep1, Me.TlbEntityBaseSaveAndNew, Me.TlbEntityBaseSave})
        Me.TlbEntityBase.Name = "TlbEntityBase"
        '
        'TlbEntityBaseNew
        '
        resources.ApplyResources(Me.TlbEntityBaseNew, "TlbEntityBaseNew")
        Me.TlbEntityBaseNew.Name = "TlbEntityBaseNew"
        '
        'TlbEntityBaseSep1
        '
        Me.TlbEntityBaseSep1.Name = "TlbEntityBaseSep1"
        resources.ApplyResources(Me.TlbEntityBaseSep1, "TlbEntityBaseSep1")
        '
        'TlbEntityBaseSaveAndNew
        '
        resources.ApplyResources(Me.TlbEntityBaseSaveAndNew, "TlbEntityBaseSaveAndNew")
        Me.TlbEntityBaseSaveAndNew.Name = "TlbEntityBaseSaveAndNew"
        '
        'TlbEntityBaseSave
        '
        resources.ApplyResources(Me.TlbEntityBaseSave, "TlbEntityBaseSave")
        Me.TlbEntityBaseSave.Name = "TlbEntityBaseSave"
        '
        'FrmCriteria
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabEnitity)
        Me.Controls.Add(Me.StaEntityBase)
        Me.Controls.Add(Me.TlbEntityBase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmCriteria"
        Me.TabEnitity.ResumeLayout(False)
        Me.TabEntityGeneral.ResumeLayout(False)
        Me.GbxGeneral.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StaEntityBase.ResumeLayout(False)
        Me.StaEntityBase.PerformLayout()
        Me.TlbEntityBase.ResumeLayout(False)
        Me.TlbEntityBase.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents TabEnitity As System.Windows.Forms.TabControl
    Protected WithEvents TabEntityGeneral As System.Windows.Forms.TabPage
    Protected WithEvents StaEntityBase As System.Windows.Forms.StatusStrip
    Protected WithEvents StaEntityBaseSep1 As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents StaEntityBaseIsDirty As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents TlbEntityBase As System.Windows.Forms.ToolStrip
    Protected WithEvents TlbEntityBaseSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents GbxGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblParameters As System.Windows.Forms.Label
    Friend WithEvents LblOperator As System.Windows.Forms.Label
    Friend WithEvents LblField As System.Windows.Forms.Label
    Friend WithEvents CmbField As System.Windows.Forms.ComboBox
    Friend WithEvents GbxSep1 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbOperator As System.Windows.Forms.ComboBox
    Friend WithEvents PrgParameters As System.Windows.Forms.PropertyGrid
    Friend WithEvents TlbEntityBaseSaveAndNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbEntityBaseNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbEntityBaseSep1 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
