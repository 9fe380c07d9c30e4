<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.SpcMain = New System.Windows.Forms.SplitContainer()
        Me.SpcTreeview = New System.Windows.Forms.SplitContainer()
        Me.LstSheets = New System.Windows.Forms.ListView()
        Me.ClnCategory = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ClnName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CmsLabelSheet = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CmdLabelSheetDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImgTreeview = New System.Windows.Forms.ImageList(Me.components)
        Me.PgdSheetProperties = New System.Windows.Forms.PropertyGrid()
        Me.PpcPreview = New System.Windows.Forms.PrintPreviewControl()
        Me.DocLabel = New MelraLin.Printing.Labels.PrintDocuments.LabelDocument()
        Me.StaMain = New System.Windows.Forms.StatusStrip()
        Me.TlbMain = New System.Windows.Forms.ToolStrip()
        Me.TlbMainOpen = New System.Windows.Forms.ToolStripButton()
        Me.TlbMainSave = New System.Windows.Forms.ToolStripButton()
        Me.TlbMainSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbMainAddNewLabel = New System.Windows.Forms.ToolStripButton()
        Me.TlbMainSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbMainZoom = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TlbMainZoomAuto = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbReportZoomSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbMainZoom25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbMainZoom50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbMainZoom75 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbMainZoom100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbMainZoom150 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbMainZoom200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbMainZoom500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlbMainSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbMainPrint = New System.Windows.Forms.ToolStripButton()
        CType(Me.SpcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpcMain.Panel1.SuspendLayout()
        Me.SpcMain.Panel2.SuspendLayout()
        Me.SpcMain.SuspendLayout()
        CType(Me.SpcTreeview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpcTreeview.Panel1.SuspendLayout()
        Me.SpcTreeview.Panel2.SuspendLayout()
        Me.SpcTreeview.SuspendLayout()
        Me.CmsLabelSheet.SuspendLayout()
        Me.TlbMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'SpcMain
        '
        resources.ApplyResources(Me.SpcMain, "SpcMain")
        Me.SpcMain.Name = "SpcMain"
        '
        'SpcMain.Panel1
        '
        resources.ApplyResources(Me.SpcMain.Panel1, "SpcMain.Panel1")
        Me.SpcMain.Panel1.Controls.Add(Me.SpcTreeview)
        '
        'SpcMain.Panel2
        '
        resources.ApplyResources(Me.SpcMain.Panel2, "SpcMain.Panel2")
        Me.SpcMain.Panel2.Controls.Add(Me.PpcPreview)
        '
        'SpcTreeview
        '
        resources.ApplyResources(Me.SpcTreeview, "SpcTreeview")
        Me.SpcTreeview.Name = "SpcTreeview"
        '
        'SpcTreeview.Panel1
        '
        resources.ApplyResources(Me.SpcTreeview.Panel1, "SpcTreeview.Panel1")
        Me.SpcTreeview.Panel1.Controls.Add(Me.LstSheets)
        '
        'SpcTreeview.Panel2
        '
        resources.ApplyResources(Me.SpcTreeview.Panel2, "SpcTreeview.Panel2")
        Me.SpcTreeview.Panel2.Controls.Add(Me.PgdSheetProperties)
        '
        'LstSheets
        '
        resources.ApplyResources(Me.LstSheets, "LstSheets")
        Me.LstSheets.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClnCategory, Me.ClnName})
        Me.LstSheets.ContextMenuStrip = Me.CmsLabelSheet
        Me.LstSheets.FullRowSelect = True
        Me.LstSheets.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LstSheets.LargeImageList = Me.ImgTreeview
        Me.LstSheets.Name = "LstSheets"
        Me.LstSheets.SmallImageList = Me.ImgTreeview
        Me.LstSheets.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.LstSheets.UseCompatibleStateImageBehavior = False
        Me.LstSheets.View = System.Windows.Forms.View.Details
        '
        'ClnCategory
        '
        resources.ApplyResources(Me.ClnCategory, "ClnCategory")
        '
        'ClnName
        '
        resources.ApplyResources(Me.ClnName, "ClnName")
        '
        'CmsLabelSheet
        '
        resources.ApplyResources(Me.CmsLabelSheet, "CmsLabelSheet")
        Me.CmsLabelSheet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdLabelSheetDelete})
        Me.CmsLabelSheet.Name = "CmsCategories"
        '
        'CmdLabelSheetDelete
        '
        resources.ApplyResources(Me.CmdLabelSheetDelete, "CmdLabelSheetDelete")
        Me.CmdLabelSheetDelete.Name = "CmdLabelSheetDelete"
        '
        'ImgTreeview
        '
        Me.ImgTreeview.ImageStream = CType(resources.GetObject("ImgTreeview.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgTreeview.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgTreeview.Images.SetKeyName(0, "tag_green.png")
        '
        'PgdSheetProperties
        '
        resources.ApplyResources(Me.PgdSheetProperties, "PgdSheetProperties")
        Me.PgdSheetProperties.Name = "PgdSheetProperties"
        '
        'PpcPreview
        '
        resources.ApplyResources(Me.PpcPreview, "PpcPreview")
        Me.PpcPreview.Document = Me.DocLabel
        Me.PpcPreview.Name = "PpcPreview"
        '
        'DocLabel
        '
        Me.DocLabel.Content = CType(resources.GetObject("DocLabel.Content"), System.Collections.Generic.IList(Of MelraLin.Printing.Labels.Content.IContent))
        Me.DocLabel.LabelSheet = Nothing
        Me.DocLabel.StartLabelOffset = 1
        Me.DocLabel.TestPage = False
        '
        'StaMain
        '
        resources.ApplyResources(Me.StaMain, "StaMain")
        Me.StaMain.Name = "StaMain"
        '
        'TlbMain
        '
        resources.ApplyResources(Me.TlbMain, "TlbMain")
        Me.TlbMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbMainOpen, Me.TlbMainSave, Me.TlbMainSep1, Me.TlbMainAddNewLabel, Me.TlbMainSep2, Me.TlbMainZoom, Me.TlbMainSep3, Me.TlbMainPrint})
        Me.TlbMain.Name = "TlbMain"
        '
        'TlbMainOpen
        '
        resources.ApplyResources(Me.TlbMainOpen, "TlbMainOpen")
        Me.TlbMainOpen.Name = "TlbMainOpen"
        '
        'TlbMainSave
        '
        resources.ApplyResources(Me.TlbMainSave, "TlbMainSave")
        Me.TlbMainSave.Name = "TlbMainSave"
        '
        'TlbMainSep1
        '
        resources.ApplyResources(Me.TlbMainSep1, "TlbMainSep1")
        Me.TlbMainSep1.Name = "TlbMainSep1"
        '
        'TlbMainAddNewLabel
        '
        resources.ApplyResources(Me.TlbMainAddNewLabel, "TlbMainAddNewLabel")
        Me.TlbMainAddNewLabel.Name = "TlbMainAddNewLabel"
        '
        'TlbMainSep2
        '
        resources.ApplyResources(Me.TlbMainSep2, "TlbMainSep2")
        Me.TlbMainSep2.Name = "TlbMainSep2"
        '
        'TlbMainZoom
        '
        resources.ApplyResources(Me.TlbMainZoom, "TlbMainZoom")
        Me.TlbMainZoom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbMainZoomAuto, Me.TlbReportZoomSep1, Me.TlbMainZoom25, Me.TlbMainZoom50, Me.TlbMainZoom75, Me.TlbMainZoom100, Me.TlbMainZoom150, Me.TlbMainZoom200, Me.TlbMainZoom500})
        Me.TlbMainZoom.Name = "TlbMainZoom"
        '
        'TlbMainZoomAuto
        '
        resources.ApplyResources(Me.TlbMainZoomAuto, "TlbMainZoomAuto")
        Me.TlbMainZoomAuto.Name = "TlbMainZoomAuto"
        '
        'TlbReportZoomSep1
        '
        resources.ApplyResources(Me.TlbReportZoomSep1, "TlbReportZoomSep1")
        Me.TlbReportZoomSep1.Name = "TlbReportZoomSep1"
        '
        'TlbMainZoom25
        '
        resources.ApplyResources(Me.TlbMainZoom25, "TlbMainZoom25")
        Me.TlbMainZoom25.Name = "TlbMainZoom25"
        Me.TlbMainZoom25.Tag = "0.25"
        '
        'TlbMainZoom50
        '
        resources.ApplyResources(Me.TlbMainZoom50, "TlbMainZoom50")
        Me.TlbMainZoom50.Name = "TlbMainZoom50"
        Me.TlbMainZoom50.Tag = "0.50"
        '
        'TlbMainZoom75
        '
        resources.ApplyResources(Me.TlbMainZoom75, "TlbMainZoom75")
        Me.TlbMainZoom75.Name = "TlbMainZoom75"
        Me.TlbMainZoom75.Tag = "0.75"
        '
        'TlbMainZoom100
        '
        resources.ApplyResources(Me.TlbMainZoom100, "TlbMainZoom100")
        Me.TlbMainZoom100.Name = "TlbMainZoom100"
        Me.TlbMainZoom100.Tag = "1.0"
        '
        'TlbMainZoom150
        '
        resources.ApplyResources(Me.TlbMainZoom150, "TlbMainZoom150")
        Me.TlbMainZoom150.Name = "TlbMainZoom150"
        Me.TlbMainZoom150.Tag = "1.5"
        '
        'TlbMainZoom200
        '
        resources.ApplyResources(Me.TlbMainZoom200, "TlbMainZoom200")
        Me.TlbMainZoom200.Name = "TlbMainZoom200"
        Me.TlbMainZoom200.Tag = "2.0"
        '
        'TlbMainZoom500
        '
        resources.ApplyResources(Me.TlbMainZoom500, "TlbMainZoom500")
        Me.TlbMainZoom500.Name = "TlbMainZoom500"
        Me.TlbMainZoom500.Tag = "5.0"
        '
        'TlbMainSep3
        '
        resources.ApplyResources(Me.TlbMainSep3, "TlbMainSep3")
        Me.TlbMainSep3.Name = "TlbMainSep3"
        '
        'TlbMainPrint
        '
        resources.ApplyResources(Me.TlbMainPrint, "TlbMainPrint")
        Me.TlbMainPrint.Name = "TlbMainPrint"
        '
        'FrmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SpcMain)
        Me.Controls.Add(Me.StaMain)
        Me.Controls.Add(Me.TlbMain)
        Me.KeyPreview = True
        Me.Name = "FrmMain"
        Me.SpcMain.Panel1.ResumeLayout(False)
        Me.SpcMain.Panel2.ResumeLayout(False)
        CType(Me.SpcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpcMain.ResumeLayout(False)
        Me.SpcTreeview.Panel1.ResumeLayout(False)
        Me.SpcTreeview.Panel2.ResumeLayout(False)
        CType(Me.SpcTreeview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpcTreeview.ResumeLayout(False)
        Me.CmsLabelSheet.ResumeLayout(False)
        Me.TlbMain.ResumeLayout(False)
        Me.TlbMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaMain As System.Windows.Forms.StatusStrip
    Friend WithEvents SpcMain As System.Windows.Forms.SplitContainer
    Friend WithEvents SpcTreeview As System.Windows.Forms.SplitContainer
    Friend WithEvents PgdSheetProperties As System.Windows.Forms.PropertyGrid
    Friend WithEvents PpcPreview As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents DocLabel As MelraLin.Printing.Labels.PrintDocuments.LabelDocument
    Friend WithEvents ImgTreeview As System.Windows.Forms.ImageList
    Friend WithEvents CmsLabelSheet As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TlbMain As System.Windows.Forms.ToolStrip
    Friend WithEvents TlbMainOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbMainSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbMainSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbMainAddNewLabel As System.Windows.Forms.ToolStripButton
    Friend WithEvents LstSheets As System.Windows.Forms.ListView
    Friend WithEvents ClnCategory As System.Windows.Forms.ColumnHeader
    Friend WithEvents ClnName As System.Windows.Forms.ColumnHeader
    Friend WithEvents CmdLabelSheetDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbMainSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbMainPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbMainZoom As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TlbMainZoomAuto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbReportZoomSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbMainZoom25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbMainZoom50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbMainZoom75 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbMainZoom100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbMainZoom150 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbMainZoom200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbMainZoom500 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlbMainSep3 As System.Windows.Forms.ToolStripSeparator

End Class
