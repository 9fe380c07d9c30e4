Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PictureEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PictureEditor))
        Dim DataSourceColumnBinder1 As XPTable.Models.DataSourceColumnBinder = New XPTable.Models.DataSourceColumnBinder()
        Dim DragDropRenderer1 As XPTable.Renderers.DragDropRenderer = New XPTable.Renderers.DragDropRenderer()
        Me.GbxPreview = New System.Windows.Forms.GroupBox()
        Me.PicPreview = New MelraLin.UI.Components.Controls.ExtendedBasis.PictureBoxAutoSize()
        Me.GbxPictures = New System.Windows.Forms.GroupBox()
        Me.LstPictures = New MelraLin.UI.Components.Controls.Tables.PictureTable()
        Me.CmsPictureList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CmsPictureListOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsPictureListSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsPictureListDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.GbxProperties = New System.Windows.Forms.GroupBox()
        Me.BtnAddNew = New System.Windows.Forms.Button()
        Me.BtnClearPicture = New System.Windows.Forms.Button()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.TotTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.GbxPreview.SuspendLayout()
        CType(Me.PicPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxPictures.SuspendLayout()
        CType(Me.LstPictures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CmsPictureList.SuspendLayout()
        Me.GbxProperties.SuspendLayout()
        Me.SuspendLayout()
        '
        'GbxPreview
        '
        resources.ApplyResources(Me.GbxPreview, "GbxPreview")
        Me.GbxPreview.Controls.Add(Me.PicPreview)
        Me.GbxPreview.Name = "GbxPreview"
        Me.GbxPreview.TabStop = False
        Me.TotTips.SetToolTip(Me.GbxPreview, resources.GetString("GbxPreview.ToolTip"))
        '
        'PicPreview
        '
        resources.ApplyResources(Me.PicPreview, "PicPreview")
        Me.PicPreview.Name = "PicPreview"
        Me.PicPreview.TabStop = False
        Me.TotTips.SetToolTip(Me.PicPreview, resources.GetString("PicPreview.ToolTip"))
        '
        'GbxPictures
        '
        resources.ApplyResources(Me.GbxPictures, "GbxPictures")
        Me.GbxPictures.Controls.Add(Me.LstPictures)
        Me.GbxPictures.Name = "GbxPictures"
        Me.GbxPictures.TabStop = False
        Me.TotTips.SetToolTip(Me.GbxPictures, resources.GetString("GbxPictures.ToolTip"))
        '
        'LstPictures
        '
        resources.ApplyResources(Me.LstPictures, "LstPictures")
        Me.LstPictures.AllowRMBSelection = True
        Me.LstPictures.BorderColor = System.Drawing.Color.Black
        Me.LstPictures.Checkboxes = False
        Me.LstPictures.ContextMenuStripMultiple = Nothing
        Me.LstPictures.ContextMenuStripSingle = Me.CmsPictureList
        Me.LstPictures.DataMember = Nothing
        Me.LstPictures.DataSourceColumnBinder = DataSourceColumnBinder1
        Me.LstPictures.DefaultPicture = Nothing
        Me.LstPictures.DragDropInsertRowOnDrop = True
        DragDropRenderer1.ForeColor = System.Drawing.Color.Red
        Me.LstPictures.DragDropRenderer = DragDropRenderer1
        Me.LstPictures.Entities = Nothing
        Me.LstPictures.FullRowSelect = True
        Me.LstPictures.GridLines = XPTable.Models.GridLines.Both
        Me.LstPictures.GridLinesContrainedToData = False
        Me.LstPictures.MultiSelect = True
        Me.LstPictures.Name = "LstPictures"
        Me.TotTips.SetToolTip(Me.LstPictures, resources.GetString("LstPictures.ToolTip"))
        Me.LstPictures.UnfocusedBorderColor = System.Drawing.Color.Black
        '
        'CmsPictureList
        '
        resources.ApplyResources(Me.CmsPictureList, "CmsPictureList")
        Me.CmsPictureList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmsPictureListOpen, Me.CmsPictureListSep1, Me.CmsPictureListDelete})
        Me.CmsPictureList.Name = "CmsPictureList"
        Me.TotTips.SetToolTip(Me.CmsPictureList, resources.GetString("CmsPictureList.ToolTip"))
        '
        'CmsPictureListOpen
        '
        resources.ApplyResources(Me.CmsPictureListOpen, "CmsPictureListOpen")
        Me.CmsPictureListOpen.Name = "CmsPictureListOpen"
        '
        'CmsPictureListSep1
        '
        resources.ApplyResources(Me.CmsPictureListSep1, "CmsPictureListSep1")
        Me.CmsPictureListSep1.Name = "CmsPictureListSep1"
        '
        'CmsPictureListDelete
        '
        resources.ApplyResources(Me.CmsPictureListDelete, "CmsPictureListDelete")
        Me.CmsPictureListDelete.Name = "CmsPictureListDelete"
        '
        'GbxProperties
        '
        resources.ApplyResources(Me.GbxProperties, "GbxProperties")
        Me.GbxProperties.Controls.Add(Me.BtnAddNew)
        Me.GbxProperties.Controls.Add(Me.BtnClearPicture)
        Me.GbxProperties.Controls.Add(Me.TxtName)
        Me.GbxProperties.Name = "GbxProperties"
        Me.GbxProperties.TabStop = False
        Me.TotTips.SetToolTip(Me.GbxProperties, resources.GetString("GbxProperties.ToolTip"))
        '
        'BtnAddNew
        '
        resources.ApplyResources(Me.BtnAddNew, "BtnAddNew")
        Me.BtnAddNew.Name = "BtnAddNew"
        Me.TotTips.SetToolTip(Me.BtnAddNew, resources.GetString("BtnAddNew.ToolTip"))
        Me.BtnAddNew.UseVisualStyleBackColor = True
        '
        'BtnClearPicture
        '
        resources.ApplyResources(Me.BtnClearPicture, "BtnClearPicture")
        Me.BtnClearPicture.Name = "BtnClearPicture"
        Me.TotTips.SetToolTip(Me.BtnClearPicture, resources.GetString("BtnClearPicture.ToolTip"))
        Me.BtnClearPicture.UseVisualStyleBackColor = True
        '
        'TxtName
        '
        resources.ApplyResources(Me.TxtName, "TxtName")
        Me.TxtName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TxtName.Name = "TxtName"
        Me.TxtName.ReadOnly = True
        Me.TotTips.SetToolTip(Me.TxtName, resources.GetString("TxtName.ToolTip"))
        '
        'PictureEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxProperties)
        Me.Controls.Add(Me.GbxPictures)
        Me.Controls.Add(Me.GbxPreview)
        Me.Name = "PictureEditor"
        Me.TotTips.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.GbxPreview.ResumeLayout(False)
        Me.GbxPreview.PerformLayout()
        CType(Me.PicPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxPictures.ResumeLayout(False)
        CType(Me.LstPictures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CmsPictureList.ResumeLayout(False)
        Me.GbxProperties.ResumeLayout(False)
        Me.GbxProperties.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxPreview As System.Windows.Forms.GroupBox
    Friend WithEvents PicPreview As MelraLin.UI.Components.Controls.ExtendedBasis.PictureBoxAutoSize
    Friend WithEvents GbxPictures As System.Windows.Forms.GroupBox
    Friend WithEvents GbxProperties As System.Windows.Forms.GroupBox
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents LstPictures As MelraLin.UI.Components.Controls.Tables.PictureTable
    Friend WithEvents BtnClearPicture As System.Windows.Forms.Button
    Friend WithEvents TotTips As ToolTip
    Friend WithEvents BtnAddNew As Button
    Friend WithEvents CmsPictureList As ContextMenuStrip
    Friend WithEvents CmsPictureListOpen As ToolStripMenuItem
    Friend WithEvents CmsPictureListSep1 As ToolStripSeparator
    Friend WithEvents CmsPictureListDelete As ToolStripMenuItem
End Class
End Namespace
