Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLabelDesigner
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLabelDesigner))
        Me.SpcDesigner = New System.Windows.Forms.SplitContainer()
        Me.GbxColumns = New System.Windows.Forms.GroupBox()
        Me.TxtLabelContent = New System.Windows.Forms.RichTextBox()
        Me.TlbColumns = New System.Windows.Forms.ToolStrip()
        Me.TlbColumnsEntityAdd = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TlbColumnsAddressAdd = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TlbColumnsEmailAdd = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TlbColumnsToolsAdd = New System.Windows.Forms.ToolStripDropDownButton()
        Me.GbxGeneral = New System.Windows.Forms.GroupBox()
        Me.TlpGeneral = New System.Windows.Forms.TableLayoutPanel()
        Me.CmbLanguage = New System.Windows.Forms.ComboBox()
        Me.LblLanguage = New System.Windows.Forms.Label()
        Me.LblOffset = New System.Windows.Forms.Label()
        Me.LblLabelSheet = New System.Windows.Forms.Label()
        Me.TxtLabelSheet = New System.Windows.Forms.TextBox()
        Me.BtnBrowseLabelSheet = New System.Windows.Forms.Button()
        Me.NupOffset = New System.Windows.Forms.NumericUpDown()
        Me.LblFont = New System.Windows.Forms.Label()
        Me.BtnBrowseFont = New System.Windows.Forms.Button()
        Me.TxtFont = New System.Windows.Forms.TextBox()
        Me.LblCopies = New System.Windows.Forms.Label()
        Me.NupCopies = New System.Windows.Forms.NumericUpDown()
        Me.PpcPreview = New MelraLin.Printing.Library.Controls.PrintPreviewControlExtended()
        Me.StaReport = New System.Windows.Forms.StatusStrip()
        Me.StaReportSep1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TlbCategory = New System.Windows.Forms.ToolStrip()
        Me.TlbReportNew = New System.Windows.Forms.ToolStripButton()
        Me.TlbReportSave = New System.Windows.Forms.ToolStripButton()
        Me.TlbReportOpen = New System.Windows.Forms.ToolStripButton()
        Me.TlbReportSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbReportRefesh = New System.Windows.Forms.ToolStripButton()
        Me.TlbReportSep3 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.ImgListview = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.SpcDesigner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpcDesigner.Panel1.SuspendLayout()
        Me.SpcDesigner.Panel2.SuspendLayout()
        Me.SpcDesigner.SuspendLayout()
        Me.GbxColumns.SuspendLayout()
        Me.TlbColumns.SuspendLayout()
        Me.GbxGeneral.SuspendLayout()
        Me.TlpGeneral.SuspendLayout()
        CType(Me.NupOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NupCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StaReport.SuspendLayout()
        Me.TlbCategory.SuspendLayout()
        Me.SuspendLayout()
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
        Me.GbxColumns.Controls.Add(Me.TxtLabelContent)
        Me.GbxColumns.Controls.Add(Me.TlbColumns)
        Me.GbxColumns.Name = "GbxColumns"
        Me.GbxColumns.TabStop = False
        '
        'TxtLabelContent
        '
        resources.ApplyResources(Me.TxtLabelContent, "TxtLabelContent")
        Me.TxtLabelContent.Name = "TxtLabelContent"
        '
        'TlbColumns
        '
        resources.ApplyResources(Me.TlbColumns, "TlbColumns")
        Me.TlbColumns.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbColumns.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbColumnsEntityAdd, Me.TlbColumnsAddressAdd, Me.TlbColumnsEmailAdd, Me.TlbColumnsToolsAdd})
        Me.TlbColumns.Name = "TlbColumns"
        '
        'TlbColumnsEntityAdd
        '
        resources.ApplyResources(Me.TlbColumnsEntityAdd, "TlbColumnsEntityAdd")
        Me.TlbColumnsEntityAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbColumnsEntityAdd.Name = "TlbColumnsEntityAdd"
        '
        'TlbColumnsAddressAdd
        '
        resources.ApplyResources(Me.TlbColumnsAddressAdd, "TlbColumnsAddressAdd")
        Me.TlbColumnsAddressAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbColumnsAddressAdd.Name = "TlbColumnsAddressAdd"
        '
        'TlbColumnsEmailAdd
        '
        resources.ApplyResources(Me.TlbColumnsEmailAdd, "TlbColumnsEmailAdd")
        Me.TlbColumnsEmailAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbColumnsEmailAdd.Name = "TlbColumnsEmailAdd"
        '
        'TlbColumnsToolsAdd
        '
        resources.ApplyResources(Me.TlbColumnsToolsAdd, "TlbColumnsToolsAdd")
        Me.TlbColumnsToolsAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlbColumnsToolsAdd.Name = "TlbColumnsToolsAdd"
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
        Me.TlpGeneral.Controls.Add(Me.CmbLanguage, 1, 4)
        Me.TlpGeneral.Controls.Add(Me.LblLanguage, 0, 4)
        Me.TlpGeneral.Controls.Add(Me.LblOffset, 0, 1)
        Me.TlpGeneral.Controls.Add(Me.LblLabelSheet, 0, 0)
        Me.TlpGeneral.Controls.Add(Me.TxtLabelSheet, 1, 0)
        Me.TlpGeneral.Controls.Add(Me.BtnBrowseLabelSheet, 2, 0)
        Me.TlpGeneral.Controls.Add(Me.NupOffset, 1, 1)
        Me.TlpGeneral.Controls.Add(Me.LblFont, 0, 2)
        Me.TlpGeneral.Controls.Add(Me.BtnBrowseFont, 2, 2)
        Me.TlpGeneral.Controls.Add(Me.TxtFont, 1, 2)
        Me.TlpGeneral.Controls.Add(Me.LblCopies, 0, 3)
        Me.TlpGeneral.Controls.Add(Me.NupCopies, 1, 3)
        Me.TlpGeneral.Name = "TlpGeneral"
        '
        'CmbLanguage
        '
        resources.ApplyResources(Me.CmbLanguage, "CmbLanguage")
        Me.CmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbLanguage.FormattingEnabled = True
        Me.CmbLanguage.Name = "CmbLanguage"
        '
        'LblLanguage
        '
        resources.ApplyResources(Me.LblLanguage, "LblLanguage")
        Me.LblLanguage.Name = "LblLanguage"
        '
        'LblOffset
        '
        resources.ApplyResources(Me.LblOffset, "LblOffset")
        Me.LblOffset.Name = "LblOffset"
        '
        'LblLabelSheet
        '
        resources.ApplyResources(Me.LblLabelSheet, "LblLabelSheet")
        Me.LblLabelSheet.Name = "LblLabelSheet"
        '
        'TxtLabelSheet
        '
        resources.ApplyResources(Me.TxtLabelSheet, "TxtLabelSheet")
        Me.TxtLabelSheet.Name = "TxtLabelSheet"
        Me.TxtLabelSheet.ReadOnly = True
        '
        'BtnBrowseLabelSheet
        '
        resources.ApplyResources(Me.BtnBrowseLabelSheet, "BtnBrowseLabelSheet")
        Me.BtnBrowseLabelSheet.Name = "BtnBrowseLabelSheet"
        Me.BtnBrowseLabelSheet.UseVisualStyleBackColor = True
        '
        'NupOffset
        '
        resources.ApplyResources(Me.NupOffset, "NupOffset")
        Me.NupOffset.Name = "NupOffset"
        '
        'LblFont
        '
        resources.ApplyResources(Me.LblFont, "LblFont")
        Me.LblFont.Name = "LblFont"
        '
        'BtnBrowseFont
        '
        resources.ApplyResources(Me.BtnBrowseFont, "BtnBrowseFont")
        Me.BtnBrowseFont.Name = "BtnBrowseFont"
        Me.BtnBrowseFont.UseVisualStyleBackColor = True
        '
        'TxtFont
        '
        resources.ApplyResources(Me.TxtFont, "TxtFont")
        Me.TxtFont.Name = "TxtFont"
        Me.TxtFont.ReadOnly = True
        '
        'LblCopies
        '
        resources.ApplyResources(Me.LblCopies, "LblCopies")
        Me.LblCopies.Name = "LblCopies"
        '
        'NupCopies
        '
        resources.ApplyResources(Me.NupCopies, "NupCopies")
        Me.NupCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NupCopies.Name = "NupCopies"
        Me.NupCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PpcPreview
        '
        resources.ApplyResources(Me.PpcPreview, "PpcPreview")
        Me.PpcPreview.Name = "PpcPreview"
        '
        'StaReport
        '
        resources.ApplyResources(Me.StaReport, "StaReport")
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
        Me.TlbCategory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbReportNew, Me.TlbReportSave, Me.TlbReportOpen, Me.TlbReportSep1, Me.TlbReportRefesh, Me.TlbReportSep3, Me.TlbReportZoom, Me.TlbReportTestMode, Me.TlbReportSep4, Me.TlbReportPrint})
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
        'ImgListview
        '
        Me.ImgListview.ImageStream = CType(resources.GetObject("ImgListview.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListview.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListview.Images.SetKeyName(0, "font.png")
        Me.ImgListview.Images.SetKeyName(1, "information.png")
        '
        'FrmLabelDesigner
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SpcDesigner)
        Me.Controls.Add(Me.StaReport)
        Me.Controls.Add(Me.TlbCategory)
        Me.Name = "FrmLabelDesigner"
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
        CType(Me.NupOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NupCopies, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents TlbReportPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbReportRefesh As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbReportSep3 As System.Windows.Forms.ToolStripSeparator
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
    Friend WithEvents TlbReportTestMode As System.Windows.Forms.ToolStripButton
    Friend WithEvents SpcDesigner As System.Windows.Forms.SplitContainer
    Friend WithEvents GbxColumns As System.Windows.Forms.GroupBox
    Friend WithEvents TlbColumnsEntityAdd As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents GbxGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents TlpGeneral As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblLabelSheet As System.Windows.Forms.Label
    Friend WithEvents TxtLabelSheet As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrowseLabelSheet As System.Windows.Forms.Button
    Friend WithEvents PpcPreview As MelraLin.Printing.Library.Controls.PrintPreviewControlExtended
    Friend WithEvents LblOffset As System.Windows.Forms.Label
    Friend WithEvents NupOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblFont As System.Windows.Forms.Label
    Friend WithEvents BtnBrowseFont As System.Windows.Forms.Button
    Friend WithEvents TxtFont As System.Windows.Forms.TextBox
    Friend WithEvents TlbColumnsAddressAdd As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TxtLabelContent As System.Windows.Forms.RichTextBox
    Friend WithEvents TlbColumnsEmailAdd As System.Windows.Forms.ToolStripDropDownButton
    Protected WithEvents TlbColumns As System.Windows.Forms.ToolStrip
    Friend WithEvents LblCopies As System.Windows.Forms.Label
    Friend WithEvents NupCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents CmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents LblLanguage As System.Windows.Forms.Label
    Friend WithEvents TlbColumnsToolsAdd As System.Windows.Forms.ToolStripDropDownButton
End Class
End Namespace
