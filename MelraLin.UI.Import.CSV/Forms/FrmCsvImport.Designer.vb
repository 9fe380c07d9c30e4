Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCsvImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCsvImport))
        Me.SpcData = New System.Windows.Forms.SplitContainer()
        Me.GbxResults = New System.Windows.Forms.GroupBox()
        Me.LstResults = New System.Windows.Forms.ListView()
        Me.ClnEvent = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ClnRow = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ClnColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.TlbCsv = New System.Windows.Forms.ToolStrip()
        Me.TlbCsvOpenFile = New System.Windows.Forms.ToolStripButton()
        Me.TlbOutlookSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbCsvValidateAll = New System.Windows.Forms.ToolStripButton()
        Me.TlbOutlookSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbCsvInsert = New System.Windows.Forms.ToolStripButton()
        Me.StaCsv = New System.Windows.Forms.StatusStrip()
        Me.StaCsvSep1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaCsvProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.MatchingDataGrid1 = New MelraLin.UI.Import.CSV.MatchingDataGrid.MatchingDataGrid()
        CType(Me.SpcData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpcData.Panel1.SuspendLayout()
        Me.SpcData.Panel2.SuspendLayout()
        Me.SpcData.SuspendLayout()
        Me.GbxResults.SuspendLayout()
        Me.TlbCsv.SuspendLayout()
        Me.StaCsv.SuspendLayout()
        Me.SuspendLayout()
        '
        'SpcData
        '
        resources.ApplyResources(Me.SpcData, "SpcData")
        Me.SpcData.Name = "SpcData"
        '
        'SpcData.Panel1
        '
        Me.SpcData.Panel1.Controls.Add(Me.MatchingDataGrid1)
        '
        'SpcData.Panel2
        '
        Me.SpcData.Panel2.Controls.Add(Me.GbxResults)
        '
        'GbxResults
        '
        Me.GbxResults.Controls.Add(Me.LstResults)
        resources.ApplyResources(Me.GbxResults, "GbxResults")
        Me.GbxResults.Name = "GbxResults"
        Me.GbxResults.TabStop = False
        '
        'LstResults
        '
        Me.LstResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClnEvent, Me.ClnRow, Me.ClnColumn})
        resources.ApplyResources(Me.LstResults, "LstResults")
        Me.LstResults.FullRowSelect = True
        Me.LstResults.GridLines = True
        Me.LstResults.Name = "LstResults"
        Me.LstResults.SmallImageList = Me.ImgList
        Me.LstResults.UseCompatibleStateImageBehavior = False
        Me.LstResults.View = System.Windows.Forms.View.Details
        '
        'ClnEvent
        '
        resources.ApplyResources(Me.ClnEvent, "ClnEvent")
        '
        'ClnRow
        '
        resources.ApplyResources(Me.ClnRow, "ClnRow")
        '
        'ClnColumn
        '
        resources.ApplyResources(Me.ClnColumn, "ClnColumn")
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "information.png")
        Me.ImgList.Images.SetKeyName(1, "error.png")
        '
        'TlbCsv
        '
        resources.ApplyResources(Me.TlbCsv, "TlbCsv")
        Me.TlbCsv.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbCsv.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbCsvOpenFile, Me.TlbOutlookSep1, Me.TlbCsvValidateAll, Me.TlbOutlookSep2, Me.TlbCsvInsert})
        Me.TlbCsv.Name = "TlbCsv"
        '
        'TlbCsvOpenFile
        '
        resources.ApplyResources(Me.TlbCsvOpenFile, "TlbCsvOpenFile")
        Me.TlbCsvOpenFile.Name = "TlbCsvOpenFile"
        '
        'TlbOutlookSep1
        '
        Me.TlbOutlookSep1.Name = "TlbOutlookSep1"
        resources.ApplyResources(Me.TlbOutlookSep1, "TlbOutlookSep1")
        '
        'TlbCsvValidateAll
        '
        resources.ApplyResources(Me.TlbCsvValidateAll, "TlbCsvValidateAll")
        Me.TlbCsvValidateAll.Name = "TlbCsvValidateAll"
        '
        'TlbOutlookSep2
        '
        Me.TlbOutlookSep2.Name = "TlbOutlookSep2"
        resources.ApplyResources(Me.TlbOutlookSep2, "TlbOutlookSep2")
        '
        'TlbCsvInsert
        '
        resources.ApplyResources(Me.TlbCsvInsert, "TlbCsvInsert")
        Me.TlbCsvInsert.Name = "TlbCsvInsert"
        '
        'StaCsv
        '
        Me.StaCsv.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaCsvSep1, Me.StaCsvProgress})
        resources.ApplyResources(Me.StaCsv, "StaCsv")
        Me.StaCsv.Name = "StaCsv"
        '
        'StaCsvSep1
        '
        Me.StaCsvSep1.Name = "StaCsvSep1"
        resources.ApplyResources(Me.StaCsvSep1, "StaCsvSep1")
        Me.StaCsvSep1.Spring = True
        '
        'StaCsvProgress
        '
        Me.StaCsvProgress.Name = "StaCsvProgress"
        resources.ApplyResources(Me.StaCsvProgress, "StaCsvProgress")
        '
        'MatchingDataGrid1
        '
        resources.ApplyResources(Me.MatchingDataGrid1, "MatchingDataGrid1")
        Me.MatchingDataGrid1.DataSource = Nothing
        Me.MatchingDataGrid1.Fields = Nothing
        Me.MatchingDataGrid1.Name = "MatchingDataGrid1"
        '
        'FrmCsvImport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SpcData)
        Me.Controls.Add(Me.TlbCsv)
        Me.Controls.Add(Me.StaCsv)
        Me.Name = "FrmCsvImport"
        Me.SpcData.Panel1.ResumeLayout(False)
        Me.SpcData.Panel2.ResumeLayout(False)
        CType(Me.SpcData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpcData.ResumeLayout(False)
        Me.GbxResults.ResumeLayout(False)
        Me.TlbCsv.ResumeLayout(False)
        Me.TlbCsv.PerformLayout()
        Me.StaCsv.ResumeLayout(False)
        Me.StaCsv.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TlbCsv As System.Windows.Forms.ToolStrip
    Friend WithEvents TlbCsvOpenFile As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbOutlookSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbCsvValidateAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbOutlookSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbCsvInsert As System.Windows.Forms.ToolStripButton
    Friend WithEvents SpcData As System.Windows.Forms.SplitContainer
    Friend WithEvents MatchingDataGrid1 As MelraLin.UI.Import.CSV.MatchingDataGrid.MatchingDataGrid
    Friend WithEvents GbxResults As System.Windows.Forms.GroupBox
    Friend WithEvents LstResults As System.Windows.Forms.ListView
    Friend WithEvents ClnEvent As System.Windows.Forms.ColumnHeader
    Friend WithEvents ClnRow As System.Windows.Forms.ColumnHeader
    Friend WithEvents ClnColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgList As System.Windows.Forms.ImageList
    Friend WithEvents StaCsv As System.Windows.Forms.StatusStrip
    Friend WithEvents StaCsvSep1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StaCsvProgress As System.Windows.Forms.ToolStripProgressBar
End Class
End Namespace
