Namespace UserControls.Managers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CriteriaManager
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CriteriaManager))
        Dim DataSourceColumnBinder1 As XPTable.Models.DataSourceColumnBinder = New XPTable.Models.DataSourceColumnBinder()
        Dim DragDropRenderer1 As XPTable.Renderers.DragDropRenderer = New XPTable.Renderers.DragDropRenderer()
        Me.TlbCriteria = New System.Windows.Forms.ToolStrip()
        Me.TlbCriteriaNew = New System.Windows.Forms.ToolStripButton()
        Me.TlbCriteriaSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbCriteriaRemove = New System.Windows.Forms.ToolStripButton()
        Me.TlbCriteriaRemoveAll = New System.Windows.Forms.ToolStripButton()
        Me.TlbCriteriaSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbCriteriaEdit = New System.Windows.Forms.ToolStripButton()
        Me.ImgImage = New System.Windows.Forms.ImageList(Me.components)
        Me.LstCriteria = New MelraLin.UI.Components.Controls.Tables.CriteriaTable()
        Me.TlbCriteria.SuspendLayout()
        CType(Me.LstCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TlbCriteria
        '
        Me.TlbCriteria.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbCriteria.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbCriteriaNew, Me.TlbCriteriaSep1, Me.TlbCriteriaRemove, Me.TlbCriteriaRemoveAll, Me.TlbCriteriaSep2, Me.TlbCriteriaEdit})
        resources.ApplyResources(Me.TlbCriteria, "TlbCriteria")
        Me.TlbCriteria.Name = "TlbCriteria"
        '
        'TlbCriteriaNew
        '
        Me.TlbCriteriaNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        resources.ApplyResources(Me.TlbCriteriaNew, "TlbCriteriaNew")
        Me.TlbCriteriaNew.Name = "TlbCriteriaNew"
        '
        'TlbCriteriaSep1
        '
        Me.TlbCriteriaSep1.Name = "TlbCriteriaSep1"
        resources.ApplyResources(Me.TlbCriteriaSep1, "TlbCriteriaSep1")
        '
        'TlbCriteriaRemove
        '
        Me.TlbCriteriaRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        resources.ApplyResources(Me.TlbCriteriaRemove, "TlbCriteriaRemove")
        Me.TlbCriteriaRemove.Name = "TlbCriteriaRemove"
        '
        'TlbCriteriaRemoveAll
        '
        Me.TlbCriteriaRemoveAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        resources.ApplyResources(Me.TlbCriteriaRemoveAll, "TlbCriteriaRemoveAll")
        Me.TlbCriteriaRemoveAll.Name = "TlbCriteriaRemoveAll"
        '
        'TlbCriteriaSep2
        '
        Me.TlbCriteriaSep2.Name = "TlbCriteriaSep2"
        resources.ApplyResources(Me.TlbCriteriaSep2, "TlbCriteriaSep2")
        '
        'TlbCriteriaEdit
        '
        Me.TlbCriteriaEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        resources.ApplyResources(Me.TlbCriteriaEdit, "TlbCriteriaEdit")
        Me.TlbCriteriaEdit.Name = "TlbCriteriaEdit"
        '
        'ImgImage
        '
        Me.ImgImage.ImageStream = CType(resources.GetObject("ImgImage.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgImage.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgImage.Images.SetKeyName(0, "house.png")
        '
        'LstCriteria
        '
        Me.LstCriteria.AllowRMBSelection = True
        Me.LstCriteria.BorderColor = System.Drawing.Color.Black
        Me.LstCriteria.Checkboxes = False
        Me.LstCriteria.ContextMenuStripMultiple = Nothing
        Me.LstCriteria.ContextMenuStripSingle = Nothing
        Me.LstCriteria.DataMember = Nothing
        Me.LstCriteria.DataSourceColumnBinder = DataSourceColumnBinder1
        resources.ApplyResources(Me.LstCriteria, "LstCriteria")
        DragDropRenderer1.ForeColor = System.Drawing.Color.Red
        Me.LstCriteria.DragDropRenderer = DragDropRenderer1
        Me.LstCriteria.Entities = Nothing
        Me.LstCriteria.FullRowSelect = True
        Me.LstCriteria.GridLines = CType((XPTable.Models.GridLines.Columns Or XPTable.Models.GridLines.Rows), XPTable.Models.GridLines)
        Me.LstCriteria.GridLinesContrainedToData = False
        Me.LstCriteria.MultiSelect = True
        Me.LstCriteria.Name = "LstCriteria"
        Me.LstCriteria.UnfocusedBorderColor = System.Drawing.Color.Black
        '
        'CriteriaManager
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LstCriteria)
        Me.Controls.Add(Me.TlbCriteria)
        Me.Name = "CriteriaManager"
        Me.TlbCriteria.ResumeLayout(False)
        Me.TlbCriteria.PerformLayout()
        CType(Me.LstCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TlbCriteria As System.Windows.Forms.ToolStrip
    Friend WithEvents ImgImage As System.Windows.Forms.ImageList
    Friend WithEvents TlbCriteriaNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbCriteriaSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbCriteriaRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbCriteriaRemoveAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbCriteriaSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbCriteriaEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents LstCriteria As MelraLin.UI.Components.Controls.Tables.CriteriaTable
End Class
End Namespace
