Namespace UserControls.Managers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmplyeeManager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmplyeeManager))
        Dim DataSourceColumnBinder1 As XPTable.Models.DataSourceColumnBinder = New XPTable.Models.DataSourceColumnBinder()
        Dim DragDropRenderer1 As XPTable.Renderers.DragDropRenderer = New XPTable.Renderers.DragDropRenderer()
        Me.TlbJob = New System.Windows.Forms.ToolStrip()
        Me.TlbJobNew = New System.Windows.Forms.ToolStripButton()
        Me.TlbJobAddExisting = New System.Windows.Forms.ToolStripButton()
        Me.TlbJobSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbJobRemove = New System.Windows.Forms.ToolStripButton()
        Me.TlbJobRemoveAll = New System.Windows.Forms.ToolStripButton()
        Me.TlbJobSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlbJobEdit = New System.Windows.Forms.ToolStripButton()
        Me.ImgImage = New System.Windows.Forms.ImageList(Me.components)
        Me.LstJob = New MelraLin.UI.Components.Controls.Tables.EmployeeTable()
        Me.TlbJob.SuspendLayout()
        CType(Me.LstJob, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TlbJob
        '
        resources.ApplyResources(Me.TlbJob, "TlbJob")
        Me.TlbJob.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbJob.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlbJobNew, Me.TlbJobAddExisting, Me.TlbJobSep1, Me.TlbJobRemove, Me.TlbJobRemoveAll, Me.TlbJobSep2, Me.TlbJobEdit})
        Me.TlbJob.Name = "TlbJob"
        '
        'TlbJobNew
        '
        resources.ApplyResources(Me.TlbJobNew, "TlbJobNew")
        Me.TlbJobNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.TlbJobNew.Name = "TlbJobNew"
        '
        'TlbJobAddExisting
        '
        resources.ApplyResources(Me.TlbJobAddExisting, "TlbJobAddExisting")
        Me.TlbJobAddExisting.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.TlbJobAddExisting.Name = "TlbJobAddExisting"
        '
        'TlbJobSep1
        '
        resources.ApplyResources(Me.TlbJobSep1, "TlbJobSep1")
        Me.TlbJobSep1.Name = "TlbJobSep1"
        '
        'TlbJobRemove
        '
        resources.ApplyResources(Me.TlbJobRemove, "TlbJobRemove")
        Me.TlbJobRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.TlbJobRemove.Name = "TlbJobRemove"
        '
        'TlbJobRemoveAll
        '
        resources.ApplyResources(Me.TlbJobRemoveAll, "TlbJobRemoveAll")
        Me.TlbJobRemoveAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.TlbJobRemoveAll.Name = "TlbJobRemoveAll"
        '
        'TlbJobSep2
        '
        resources.ApplyResources(Me.TlbJobSep2, "TlbJobSep2")
        Me.TlbJobSep2.Name = "TlbJobSep2"
        '
        'TlbJobEdit
        '
        resources.ApplyResources(Me.TlbJobEdit, "TlbJobEdit")
        Me.TlbJobEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.TlbJobEdit.Name = "TlbJobEdit"
        '
        'ImgImage
        '
        Me.ImgImage.ImageStream = CType(resources.GetObject("ImgImage.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgImage.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgImage.Images.SetKeyName(0, "house.png")
        '
        'LstJob
        '
        resources.ApplyResources(Me.LstJob, "LstJob")
        Me.LstJob.BorderColor = System.Drawing.Color.Black
        Me.LstJob.Checkboxes = False
        Me.LstJob.ContextMenuStripMultiple = Nothing
        Me.LstJob.ContextMenuStripSingle = Nothing
        Me.LstJob.DataMember = Nothing
        Me.LstJob.DataSourceColumnBinder = DataSourceColumnBinder1
        DragDropRenderer1.ForeColor = System.Drawing.Color.Red
        Me.LstJob.DragDropRenderer = DragDropRenderer1
        Me.LstJob.Entities = Nothing
        Me.LstJob.FullRowSelect = True
        Me.LstJob.GridLines = XPTable.Models.GridLines.Both
        Me.LstJob.GridLinesContrainedToData = False
        Me.LstJob.MultiSelect = True
        Me.LstJob.Name = "LstJob"
        Me.LstJob.UnfocusedBorderColor = System.Drawing.Color.Black
        '
        'JobManager
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LstJob)
        Me.Controls.Add(Me.TlbJob)
        Me.Name = "JobManager"
        Me.TlbJob.ResumeLayout(False)
        Me.TlbJob.PerformLayout()
        CType(Me.LstJob, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TlbJob As System.Windows.Forms.ToolStrip
    Friend WithEvents ImgImage As System.Windows.Forms.ImageList
    Friend WithEvents TlbJobNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbJobAddExisting As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbJobSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbJobRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbJobRemoveAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbJobSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlbJobEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents LstJob As MelraLin.UI.Components.Controls.Tables.EmployeeTable

End Class
End Namespace
