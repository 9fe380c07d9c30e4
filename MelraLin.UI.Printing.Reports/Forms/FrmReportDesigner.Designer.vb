Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReportDesigner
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReportDesigner))
        Me.SpcWarnings = New System.Windows.Forms.SplitContainer()
        Me.SpcDesigner = New System.Windows.Forms.SplitContainer()
        Me.GbxColumns = New System.Windows.Forms.GroupBox()
        Me.LstColumns = New System.Windows.Forms.ListView()
        Me.ClnColumnsName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ClnColumnWidth = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImgListview = New System.Windows.Forms.ImageList(Me.components)
        Me.TlbColumns = New System.Windows.Forms.ToolStrip()
        Me.TlbColumnsAdd = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TlbColumnsRemove = New System.Windows.Forms.ToolStripButton()
        Me.TlbColumnsSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbColumnsEdit = New System.Windows.Forms.ToolStripButton()
        Me.TlbColumnsMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.TlbColumnMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.GbxGeneral = New System.Windows.Forms.GroupBox()
        Me.TlpGeneral = New System.Windows.Forms.TableLayoutPanel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.TxtTitle = New System.Windows.Forms.TextBox()
        Me.PpcPreview = New MelraLin.Printing.Library.Controls.PrintPreviewControlExtended()
        Me.LstWarnings = New System.Windows.Forms.ListView()
        Me.ClnWarningsDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.StaReport = New System.Windows.Forms.StatusStrip()
        Me.StaReportSep1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TlbCategory = New System.Windows.Forms.ToolStrip()
        Me.TlbReportNew = New System.Windows.Forms.ToolStripButton()
        Me.TlbReportSave = New System.Windows.Forms.ToolStripButton()
        Me.TlbReportOpen = New System.Windows.Forms.ToolStripButton()
        Me.TlbReportSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbReportRefesh = New System.Windows.Forms.ToolStripButton()
        Me.TlbReportSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbReportPortrait = New System.Windows.Forms.ToolStripButton()
        Me.TlbReportLandscape = New System.Windows.Forms.ToolStripButton()
        Me.TlbReportSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbReportZoom = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TlbReportZoomAuto = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbReportZoomSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbReportZoom25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbReportZoom50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbReportZoom75 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbReportZoom100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbReportZoom150 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbReportZoom200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbReportZoom500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbReportTestMode = New System.Windows.Forms.ToolStripButton()
        Me.TlbReportSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbReportPrint = New System.Windows.Forms.ToolStripButton()
        CType(Me.SpcWarnings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpcWarnings.Panel1.SuspendLayout()
        Me.SpcWarnings.Panel2.SuspendLayout()
        Me.SpcWarnings.SuspendLayout()
        CType(Me.SpcDesigner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpcDesigner.Panel1.SuspendLayout()
        Me.SpcDesigner.Panel2.SuspendLayout()
        Me.SpcDesigner.SuspendLayout()
        Me.GbxColumns.SuspendLayout()
        Me.TlbColumns.SuspendLayout()
        Me.GbxGeneral.SuspendLayout()
        Me.TlpGeneral.SuspendLayout()
        Me.StaReport.SuspendLayout()
        Me.TlbCategory.SuspendLayout()
        Me.SuspendLayout()
        '
        'SpcWarnings
        '
        resources.ApplyResources(Me.SpcWarnings, "SpcWarnings")
        Me.SpcWarnings.Name = "SpcWarnings"
        '
        'SpcWarnings.Panel1
        '
        resources.ApplyResources(Me.SpcWarnings.Panel1, "SpcWarnings.Panel1")
        Me.SpcWarnings.Panel1.Controls.Add(Me.SpcDesigner)
        '
        'SpcWarnings.Panel2
        '
        resources.ApplyResources(Me.SpcWarnings.Panel2, "SpcWarnings.Panel2")
        Me.SpcWarnings.Panel2.Controls.Add(Me.LstWarnings)
        '
        'SpcDesigner
        '
        resources.ApplyResources(Me.SpcDesigner, "SpcDesigner")
        Me.SpcDesigner.Name = "SpcDesigner"
        '
        'SpcDesigner.Panel1
        '
        resources.ApplyResources(Me.SpcDesigner.Panel1, "SpcDesigner.Panel1")
        Me.SpcDesigner.Panel1.Controls.Add(Me.GbxColumns)
        Me.SpcDesigner.Panel1.Controls.Add(Me.GbxGeneral)
        '
        'SpcDesigner.Panel2
        '
        resources.ApplyResources(Me.SpcDesigner.Panel2, "SpcDesigner.Panel2")
        Me.SpcDesigner.Panel2.Controls.Add(Me.PpcPreview)
        '
        'GbxColumns
        '
        resources.ApplyResources(Me.GbxColumns, "GbxColumns")
        Me.GbxColumns.Controls.Add(Me.LstColumns)
        Me.GbxColumns.Controls.Add(Me.TlbColumns)
        Me.GbxColumns.Name = "GbxColumns"
        Me.GbxColumns.TabStop = False
        '
        'LstColumns
        '
        resources.ApplyResources(Me.LstColumns, "LstColumns")
        Me.LstColumns.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClnColumnsName, Me.ClnColumnWidth})
        Me.LstColumns.FullRowSelect = True
        Me.LstColumns.GridLines = True
        Me.LstColumns.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LstColumns.HideSelection = False
        Me.LstColumns.LargeImageList = Me.ImgListview
        Me.LstColumns.MultiSelect = False
        Me.LstColumns.Name = "LstColumns"
        Me.LstColumns.SmallImageList = Me.ImgListview
        Me.LstColumns.UseCompatibleStateImageBehavior = False
        Me.LstColumns.View = System.Windows.Forms.View.Details
        '
        'ClnColumnsName
        '
        resources.ApplyResources(Me.ClnColumnsName, "ClnColumnsName")
        '
        'ClnColumnWidth
        '
        resources.ApplyResources(Me.ClnColumnWidth, "ClnColumnWidth")
        '
        'ImgListview
        '
        Me.ImgListview.ImageStream = CType(resources.GetObject("ImgListview.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListview.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListview.Images.SetKeyName(0, "font.png")
        Me.ImgListview.Images.SetKeyName(1, "information.png")
        Me.ImgListview.Images.SetKeyName(2, "error.png")
        '
        'TlbColumns
        '
        resources.ApplyResources(Me.TlbColumns, "TlbColumns")
        Me.TlbColumns.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbColumns.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.TlbColumns.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbColumnsAdd, Me.TlbColumnsRemove, Me.TlbColumnsSep1, Me.TlbColumnsEdit, Me.TlbColumnsMoveUp, Me.TlbColumnMoveDown})
        Me.TlbColumns.Name = "TlbColumns"
        '
        'TlbColumnsAdd
        '
        resources.ApplyResources(Me.TlbColumnsAdd, "TlbColumnsAdd")
        Me.TlbColumnsAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbColumnsAdd.Name = "TlbColumnsAdd"
        '
        'TlbColumnsRemove
        '
        resources.ApplyResources(Me.TlbColumnsRemove, "TlbColumnsRemove")
        Me.TlbColumnsRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbColumnsRemove.Name = "TlbColumnsRemove"
        '
        'TlbColumnsSep1
        '
        resources.ApplyResources(Me.TlbColumnsSep1, "TlbColumnsSep1")
        Me.TlbColumnsSep1.Name = "TlbColumnsSep1"
        '
        'TlbColumnsEdit
        '
        resources.ApplyResources(Me.TlbColumnsEdit, "TlbColumnsEdit")
        Me.TlbColumnsEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbColumnsEdit.Name = "TlbColumnsEdit"
        '
        'TlbColumnsMoveUp
        '
        resources.ApplyResources(Me.TlbColumnsMoveUp, "TlbColumnsMoveUp")
        Me.TlbColumnsMoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbColumnsMoveUp.Name = "TlbColumnsMoveUp"
        '
        'TlbColumnMoveDown
        '
        resources.ApplyResources(Me.TlbColumnMoveDown, "TlbColumnMoveDown")
        Me.TlbColumnMoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbColumnMoveDown.Name = "TlbColumnMoveDown"
        '
        'GbxGeneral
        '
        resources.ApplyResources(Me.GbxGeneral, "GbxGeneral")
        Me.GbxGeneral.Controls.Add(Me.TlpGeneral)
        Me.GbxGeneral.Name = "GbxGeneral"
        Me.GbxGeneral.TabStop = False
        '
        'TlpGeneral
        '
        resources.ApplyResources(Me.TlpGeneral, "TlpGeneral")
        Me.TlpGeneral.Controls.Add(Me.LblTitle, 0, 0)
        Me.TlpGeneral.Controls.Add(Me.TxtTitle, 1, 0)
        Me.TlpGeneral.Name = "TlpGeneral"
        '
        'LblTitle
        '
        resources.ApplyResources(Me.LblTitle, "LblTitle")
        Me.LblTitle.Name = "LblTitle"
        '
        'TxtTitle
        '
        resources.ApplyResources(Me.TxtTitle, "TxtTitle")
        Me.TxtTitle.Name = "TxtTitle"
        '
        'PpcPreview
        '
        resources.ApplyResources(Me.PpcPreview, "PpcPreview")
        Me.PpcPreview.Name = "PpcPreview"
        '
        'LstWarnings
        '
        resources.ApplyResources(Me.LstWarnings, "LstWarnings")
        Me.LstWarnings.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClnWarningsDescription})
        Me.LstWarnings.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LstWarnings.HideSelection = False
        Me.LstWarnings.Name = "LstWarnings"
        Me.LstWarnings.SmallImageList = Me.ImgListview
        Me.LstWarnings.UseCompatibleStateImageBehavior = False
        Me.LstWarnings.View = System.Windows.Forms.View.Details
        '
        'ClnWarningsDescription
        '
        resources.ApplyResources(Me.ClnWarningsDescription, "ClnWarningsDescription")
        '
        'StaReport
        '
        resources.ApplyResources(Me.StaReport, "StaReport")
        Me.StaReport.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StaReport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaReportSep1})
        Me.StaReport.Name = "StaReport"
        '
        'StaReportSep1
        '
        resources.ApplyResources(Me.StaReportSep1, "StaReportSep1")
        Me.StaReportSep1.Name = "StaReportSep1"
        Me.StaReportSep1.Spring = True
        '
        'TlbCategory
        '
        resources.ApplyResources(Me.TlbCategory, "TlbCategory")
        Me.TlbCategory.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbCategory.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.TlbCategory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbReportNew, Me.TlbReportSave, Me.TlbReportOpen, Me.TlbReportSep1, Me.TlbReportRefesh, Me.TlbReportSep3, Me.TlbReportPortrait, Me.TlbReportLandscape, Me.TlbReportSep2, Me.TlbReportZoom, Me.TlbReportTestMode, Me.TlbReportSep4, Me.TlbReportPrint})
        Me.TlbCategory.Name = "TlbCategory"
        '
        'TlbReportNew
        '
        resources.ApplyResources(Me.TlbReportNew, "TlbReportNew")
        Me.TlbReportNew.Name = "TlbReportNew"
        '
        'TlbReportSave
        '
        resources.ApplyResources(Me.TlbReportSave, "TlbReportSave")
        Me.TlbReportSave.Name = "TlbReportSave"
        '
        'TlbReportOpen
        '
        resources.ApplyResources(Me.TlbReportOpen, "TlbReportOpen")
        Me.TlbReportOpen.Name = "TlbReportOpen"
        '
        'TlbReportSep1
        '
        resources.ApplyResources(Me.TlbReportSep1, "TlbReportSep1")
        Me.TlbReportSep1.Name = "TlbReportSep1"
        '
        'TlbReportRefesh
        '
        resources.ApplyResources(Me.TlbReportRefesh, "TlbReportRefesh")
        Me.TlbReportRefesh.Name = "TlbReportRefesh"
        '
        'TlbReportSep3
        '
        resources.ApplyResources(Me.TlbReportSep3, "TlbReportSep3")
        Me.TlbReportSep3.Name = "TlbReportSep3"
        '
        'TlbReportPortrait
        '
        resources.ApplyResources(Me.TlbReportPortrait, "TlbReportPortrait")
        Me.TlbReportPortrait.Checked = True
        Me.TlbReportPortrait.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TlbReportPortrait.Name = "TlbReportPortrait"
        '
        'TlbReportLandscape
        '
        resources.ApplyResources(Me.TlbReportLandscape, "TlbReportLandscape")
        Me.TlbReportLandscape.Name = "TlbReportLandscape"
        '
        'TlbReportSep2
        '
        resources.ApplyResources(Me.TlbReportSep2, "TlbReportSep2")
        Me.TlbReportSep2.Name = "TlbReportSep2"
        '
        'TlbReportZoom
        '
        resources.ApplyResources(Me.TlbReportZoom, "TlbReportZoom")
        Me.TlbReportZoom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbReportZoomAuto, Me.TlbReportZoomSep1, Me.TlbReportZoom25, Me.TlbReportZoom50, Me.TlbReportZoom75, Me.TlbReportZoom100, Me.TlbReportZoom150, Me.TlbReportZoom200, Me.TlbReportZoom500})
        Me.TlbReportZoom.Name = "TlbReportZoom"
        '
        'TlbReportZoomAuto
        '
        resources.ApplyResources(Me.TlbReportZoomAuto, "TlbReportZoomAuto")
        Me.TlbReportZoomAuto.Name = "TlbReportZoomAuto"
        '
        'TlbReportZoomSep1
        '
        resources.ApplyResources(Me.TlbReportZoomSep1, "TlbReportZoomSep1")
        Me.TlbReportZoomSep1.Name = "TlbReportZoomSep1"
        '
        'TlbReportZoom25
        '
        resources.ApplyResources(Me.TlbReportZoom25, "TlbReportZoom25")
        Me.TlbReportZoom25.Name = "TlbReportZoom25"
        Me.TlbReportZoom25.Tag = "0.25"
        '
        'TlbReportZoom50
        '
        resources.ApplyResources(Me.TlbReportZoom50, "TlbReportZoom50")
        Me.TlbReportZoom50.Name = "TlbReportZoom50"
        Me.TlbReportZoom50.Tag = "0.50"
        '
        'TlbReportZoom75
        '
        resources.ApplyResources(Me.TlbReportZoom75, "TlbReportZoom75")
        Me.TlbReportZoom75.Name = "TlbReportZoom75"
        Me.TlbReportZoom75.Tag = "0.75"
        '
        'TlbReportZoom100
        '
        resources.ApplyResources(Me.TlbReportZoom100, "TlbReportZoom100")
        Me.TlbReportZoom100.Name = "TlbReportZoom100"
        Me.TlbReportZoom100.Tag = "1.0"
        '
        'TlbReportZoom150
        '
        resources.ApplyResources(Me.TlbReportZoom150, "TlbReportZoom150")
        Me.TlbReportZoom150.Name = "TlbReportZoom150"
        Me.TlbReportZoom150.Tag = "1.5"
        '
        'TlbReportZoom200
        '
        resources.ApplyResources(Me.TlbReportZoom200, "TlbReportZoom200")
        Me.TlbReportZoom200.Name = "TlbReportZoom200"
        Me.TlbReportZoom200.Tag = "2.0"
        '
        'TlbReportZoom500
        '
        resources.ApplyResources(Me.TlbReportZoom500, "TlbReportZoom500")
        Me.TlbReportZoom500.Name = "TlbReportZoom500"
        Me.TlbReportZoom500.Tag = "5.0"
        '
        'TlbReportTestMode
        '
        resources.ApplyResources(Me.TlbReportTestMode, "TlbReportTestMode")
        Me.TlbReportTestMode.CheckOnClick = True
        Me.TlbReportTestMode.Name = "TlbReportTestMode"
        '
        'TlbReportSep4
        '
        resources.ApplyResources(Me.TlbReportSep4, "TlbReportSep4")
        Me.TlbReportSep4.Name = "TlbReportSep4"
        '
        'TlbReportPrint
        '
        resources.ApplyResources(Me.TlbReportPrint, "TlbReportPrint")
        Me.TlbReportPrint.Name = "TlbReportPrint"
        '
        'FrmReportDesigner
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SpcWarnings)
        Me.Controls.Add(Me.StaReport)
        Me.Controls.Add(Me.TlbCategory)
        Me.Name = "FrmReportDesigner"
        Me.SpcWarnings.Panel1.ResumeLayout(False)
        Me.SpcWarnings.Panel2.ResumeLayout(False)
        CType(Me.SpcWarnings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpcWarnings.ResumeLayout(False)
        Me.SpcDesigner.Panel1.ResumeLayout(False)
        Me.SpcDesigner.Panel2.ResumeLayout(False)
        CType(Me.SpcDesigner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpcDesigner.ResumeLayout(False)
        Me.GbxColumns.ResumeLayout(False)
        Me.GbxColumns.PerformLayout()
        Me.TlbColumns.ResumeLayout(False)
        Me.TlbColumns.PerformLayout()
        Me.GbxGeneral.ResumeLayout(False)
        Me.TlpGeneral.ResumeLayout(False)
        Me.TlpGeneral.PerformLayout()
        Me.StaReport.ResumeLayout(False)
        Me.StaReport.PerformLayout()
        Me.TlbCategory.ResumeLayout(False)
        Me.TlbCategory.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaReport As System.Windows.Forms.StatusStrip
    Friend WithEvents StaReportSep1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TlbCategory As System.Windows.Forms.ToolStrip
    Protected WithEvents TlbReportNew As System.Windows.Forms.ToolStripButton
    Protected WithEvents TlbReportSave As System.Windows.Forms.ToolStripButton
    Protected WithEvents TlbReportOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbReportSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SpcWarnings As System.Windows.Forms.SplitContainer
    Friend WithEvents SpcDesigner As System.Windows.Forms.SplitContainer
    Friend WithEvents PpcPreview As MelraLin.Printing.Library.Controls.PrintPreviewControlExtended
    Friend WithEvents LstWarnings As System.Windows.Forms.ListView
    Friend WithEvents ClnWarningsDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents TlbReportPortrait As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbReportLandscape As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbReportSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbReportPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbReportRefesh As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbReportSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GbxColumns As System.Windows.Forms.GroupBox
    Friend WithEvents LstColumns As System.Windows.Forms.ListView
    Friend WithEvents ClnColumnsName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ClnColumnWidth As System.Windows.Forms.ColumnHeader
    Friend WithEvents TlbColumns As System.Windows.Forms.ToolStrip
    Friend WithEvents TlbColumnsAdd As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TlbColumnsRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents GbxGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents TlpGeneral As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents TxtTitle As System.Windows.Forms.TextBox
    Friend WithEvents ImgListview As System.Windows.Forms.ImageList
    Friend WithEvents TlbReportZoom As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TlbReportSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbReportZoom25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbReportZoomAuto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbReportZoomSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbReportZoom50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbReportZoom75 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbReportZoom100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbReportZoom150 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbReportZoom200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbReportZoom500 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbColumnsSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbColumnsMoveUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbColumnMoveDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbReportTestMode As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbColumnsEdit As System.Windows.Forms.ToolStripButton

End Class
End Namespace
