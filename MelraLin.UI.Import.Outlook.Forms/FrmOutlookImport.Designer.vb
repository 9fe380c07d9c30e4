<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOutlookImport
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOutlookImport))
        Dim DataSourceColumnBinder1 As XPTable.Models.DataSourceColumnBinder = New XPTable.Models.DataSourceColumnBinder()
        Dim DragDropRenderer1 As XPTable.Renderers.DragDropRenderer = New XPTable.Renderers.DragDropRenderer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.LstContacts = New MelraLin.UI.Components.Controls.Tables.ContactTable()
        Me.LstSummary = New MelraLin.UI.Components.Controls.SummaryListview()
        Me.TlbOutlook = New System.Windows.Forms.ToolStrip()
        Me.TlbOutlookConnect = New System.Windows.Forms.ToolStripButton()
        Me.TlbOutlookSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbOutlookSelectAll = New System.Windows.Forms.ToolStripButton()
        Me.TlbOutlookDeselectAll = New System.Windows.Forms.ToolStripButton()
        Me.TlbOutlookReverseSelection = New System.Windows.Forms.ToolStripButton()
        Me.TlbOutlookSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbOutlookInsert = New System.Windows.Forms.ToolStripButton()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.StaOutlook = New System.Windows.Forms.StatusStrip()
        Me.StaOutlookSep = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaOutlookContacts = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GbxFoundContacts = New System.Windows.Forms.GroupBox()
        Me.ImgContacts = New System.Windows.Forms.ImageList(Me.components)
        Me.XptContactsColumns = New XPTable.Models.ColumnModel()
        Me.XptContactsTable = New XPTable.Models.TableModel()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.LstContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TlbOutlook.SuspendLayout()
        Me.StaOutlook.SuspendLayout()
        Me.GbxFoundContacts.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        resources.ApplyResources(Me.SplitContainer1.Panel1, "SplitContainer1.Panel1")
        Me.SplitContainer1.Panel1.Controls.Add(Me.LstContacts)
        '
        'SplitContainer1.Panel2
        '
        resources.ApplyResources(Me.SplitContainer1.Panel2, "SplitContainer1.Panel2")
        Me.SplitContainer1.Panel2.Controls.Add(Me.LstSummary)
        '
        'LstContacts
        '
        resources.ApplyResources(Me.LstContacts, "LstContacts")
        Me.LstContacts.BorderColor = System.Drawing.Color.Black
        Me.LstContacts.Checkboxes = True
        Me.LstContacts.ContextMenuStripMultiple = Nothing
        Me.LstContacts.ContextMenuStripSingle = Nothing
        Me.LstContacts.DataMember = Nothing
        Me.LstContacts.DataSourceColumnBinder = DataSourceColumnBinder1
        DragDropRenderer1.ForeColor = System.Drawing.Color.Red
        Me.LstContacts.DragDropRenderer = DragDropRenderer1
        Me.LstContacts.Entities = Nothing
        Me.LstContacts.FullRowSelect = True
        Me.LstContacts.GridLines = XPTable.Models.GridLines.Both
        Me.LstContacts.GridLinesContrainedToData = False
        Me.LstContacts.MultiSelect = True
        Me.LstContacts.Name = "LstContacts"
        Me.LstContacts.UnfocusedBorderColor = System.Drawing.Color.Black
        '
        'LstSummary
        '
        resources.ApplyResources(Me.LstSummary, "LstSummary")
        Me.LstSummary.Entity = Nothing
        Me.LstSummary.FullRowSelect = True
        Me.LstSummary.GridLines = True
        Me.LstSummary.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LstSummary.Name = "LstSummary"
        Me.LstSummary.UseCompatibleStateImageBehavior = False
        Me.LstSummary.View = System.Windows.Forms.View.Details
        '
        'TlbOutlook
        '
        resources.ApplyResources(Me.TlbOutlook, "TlbOutlook")
        Me.TlbOutlook.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbOutlook.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbOutlookConnect, Me.TlbOutlookSep1, Me.TlbOutlookSelectAll, Me.TlbOutlookDeselectAll, Me.TlbOutlookReverseSelection, Me.TlbOutlookSep2, Me.TlbOutlookInsert})
        Me.TlbOutlook.Name = "TlbOutlook"
        '
        'TlbOutlookConnect
        '
        resources.ApplyResources(Me.TlbOutlookConnect, "TlbOutlookConnect")
        Me.TlbOutlookConnect.Name = "TlbOutlookConnect"
        '
        'TlbOutlookSep1
        '
        resources.ApplyResources(Me.TlbOutlookSep1, "TlbOutlookSep1")
        Me.TlbOutlookSep1.Name = "TlbOutlookSep1"
        '
        'TlbOutlookSelectAll
        '
        resources.ApplyResources(Me.TlbOutlookSelectAll, "TlbOutlookSelectAll")
        Me.TlbOutlookSelectAll.Name = "TlbOutlookSelectAll"
        '
        'TlbOutlookDeselectAll
        '
        resources.ApplyResources(Me.TlbOutlookDeselectAll, "TlbOutlookDeselectAll")
        Me.TlbOutlookDeselectAll.Name = "TlbOutlookDeselectAll"
        '
        'TlbOutlookReverseSelection
        '
        resources.ApplyResources(Me.TlbOutlookReverseSelection, "TlbOutlookReverseSelection")
        Me.TlbOutlookReverseSelection.Name = "TlbOutlookReverseSelection"
        '
        'TlbOutlookSep2
        '
        resources.ApplyResources(Me.TlbOutlookSep2, "TlbOutlookSep2")
        Me.TlbOutlookSep2.Name = "TlbOutlookSep2"
        '
        'TlbOutlookInsert
        '
        resources.ApplyResources(Me.TlbOutlookInsert, "TlbOutlookInsert")
        Me.TlbOutlookInsert.Name = "TlbOutlookInsert"
        '
        'LblInfo
        '
        resources.ApplyResources(Me.LblInfo, "LblInfo")
        Me.LblInfo.BackColor = System.Drawing.SystemColors.Info
        Me.LblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblInfo.Name = "LblInfo"
        '
        'StaOutlook
        '
        resources.ApplyResources(Me.StaOutlook, "StaOutlook")
        Me.StaOutlook.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaOutlookSep, Me.StaOutlookContacts})
        Me.StaOutlook.Name = "StaOutlook"
        '
        'StaOutlookSep
        '
        resources.ApplyResources(Me.StaOutlookSep, "StaOutlookSep")
        Me.StaOutlookSep.Name = "StaOutlookSep"
        Me.StaOutlookSep.Spring = True
        '
        'StaOutlookContacts
        '
        resources.ApplyResources(Me.StaOutlookContacts, "StaOutlookContacts")
        Me.StaOutlookContacts.Name = "StaOutlookContacts"
        '
        'GbxFoundContacts
        '
        resources.ApplyResources(Me.GbxFoundContacts, "GbxFoundContacts")
        Me.GbxFoundContacts.Controls.Add(Me.SplitContainer1)
        Me.GbxFoundContacts.Name = "GbxFoundContacts"
        Me.GbxFoundContacts.TabStop = False
        '
        'ImgContacts
        '
        Me.ImgContacts.ImageStream = CType(resources.GetObject("ImgContacts.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgContacts.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgContacts.Images.SetKeyName(0, "user_green.png")
        Me.ImgContacts.Images.SetKeyName(1, "user_orange.png")
        Me.ImgContacts.Images.SetKeyName(2, "logo.png")
        Me.ImgContacts.Images.SetKeyName(3, "error.png")
        '
        'XptContactsColumns
        '
        Me.XptContactsColumns.HeaderHeight = 18
        '
        'FrmOutlookImport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxFoundContacts)
        Me.Controls.Add(Me.StaOutlook)
        Me.Controls.Add(Me.LblInfo)
        Me.Controls.Add(Me.TlbOutlook)
        Me.Name = "FrmOutlookImport"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.LstContacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TlbOutlook.ResumeLayout(False)
        Me.TlbOutlook.PerformLayout()
        Me.StaOutlook.ResumeLayout(False)
        Me.StaOutlook.PerformLayout()
        Me.GbxFoundContacts.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TlbOutlook As System.Windows.Forms.ToolStrip
    Friend WithEvents TlbOutlookConnect As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbOutlookSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbOutlookInsert As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents StaOutlook As System.Windows.Forms.StatusStrip
    Friend WithEvents StaOutlookSep As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StaOutlookContacts As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GbxFoundContacts As System.Windows.Forms.GroupBox
    Friend WithEvents XptContactsTable As XPTable.Models.TableModel
    Friend WithEvents XptContactsColumns As XPTable.Models.ColumnModel
    Friend WithEvents ImgContacts As System.Windows.Forms.ImageList
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents LstContacts As MelraLin.UI.Components.Controls.Tables.ContactTable
    Friend WithEvents LstSummary As MelraLin.UI.Components.Controls.SummaryListview
    Friend WithEvents TlbOutlookSelectAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbOutlookDeselectAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbOutlookReverseSelection As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbOutlookSep2 As System.Windows.Forms.ToolStripSeparator
End Class
