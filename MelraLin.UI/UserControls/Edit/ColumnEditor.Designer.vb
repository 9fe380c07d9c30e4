Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColumnEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ColumnEditor))
        Dim DataSourceColumnBinder1 As XPTable.Models.DataSourceColumnBinder = New XPTable.Models.DataSourceColumnBinder
        Dim DragDropRenderer1 As XPTable.Renderers.DragDropRenderer = New XPTable.Renderers.DragDropRenderer
        Dim DataSourceColumnBinder2 As XPTable.Models.DataSourceColumnBinder = New XPTable.Models.DataSourceColumnBinder
        Dim DragDropRenderer2 As XPTable.Renderers.DragDropRenderer = New XPTable.Renderers.DragDropRenderer
        Me.BtnAddAll = New System.Windows.Forms.Button
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.BtnRemove = New System.Windows.Forms.Button
        Me.BtnRemoveAll = New System.Windows.Forms.Button
        Me.TlpColumns = New System.Windows.Forms.TableLayoutPanel
        Me.PanButtons = New System.Windows.Forms.Panel
        Me.GbxAvailableColumns = New System.Windows.Forms.GroupBox
        Me.PicImage = New System.Windows.Forms.PictureBox
        Me.GbxSelectedColumns = New System.Windows.Forms.GroupBox
        Me.BtnDown = New System.Windows.Forms.Button
        Me.BtnUp = New System.Windows.Forms.Button
        Me.LstAvailableColumns = New MelraLin.UI.Components.Controls.Tables.ColumnTable
        Me.LstSelectedColumns = New MelraLin.UI.Components.Controls.Tables.ColumnTable
        Me.TlpColumns.SuspendLayout()
        Me.PanButtons.SuspendLayout()
        Me.GbxAvailableColumns.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxSelectedColumns.SuspendLayout()
        CType(Me.LstAvailableColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LstSelectedColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnAddAll
        '
        resources.ApplyResources(Me.BtnAddAll, "BtnAddAll")
        Me.BtnAddAll.Name = "BtnAddAll"
        Me.BtnAddAll.UseVisualStyleBackColor = True
        '
        'BtnAdd
        '
        resources.ApplyResources(Me.BtnAdd, "BtnAdd")
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnRemove
        '
        resources.ApplyResources(Me.BtnRemove, "BtnRemove")
        Me.BtnRemove.Name = "BtnRemove"
        Me.BtnRemove.UseVisualStyleBackColor = True
        '
        'BtnRemoveAll
        '
        resources.ApplyResources(Me.BtnRemoveAll, "BtnRemoveAll")
        Me.BtnRemoveAll.Name = "BtnRemoveAll"
        Me.BtnRemoveAll.UseVisualStyleBackColor = True
        '
        'TlpColumns
        '
        resources.ApplyResources(Me.TlpColumns, "TlpColumns")
        Me.TlpColumns.Controls.Add(Me.PanButtons, 1, 0)
        Me.TlpColumns.Controls.Add(Me.GbxAvailableColumns, 0, 0)
        Me.TlpColumns.Controls.Add(Me.GbxSelectedColumns, 2, 0)
        Me.TlpColumns.Name = "TlpColumns"
        '
        'PanButtons
        '
        Me.PanButtons.Controls.Add(Me.BtnAddAll)
        Me.PanButtons.Controls.Add(Me.BtnAdd)
        Me.PanButtons.Controls.Add(Me.BtnRemoveAll)
        Me.PanButtons.Controls.Add(Me.BtnRemove)
        resources.ApplyResources(Me.PanButtons, "PanButtons")
        Me.PanButtons.Name = "PanButtons"
        '
        'GbxAvailableColumns
        '
        Me.GbxAvailableColumns.Controls.Add(Me.LstAvailableColumns)
        Me.GbxAvailableColumns.Controls.Add(Me.PicImage)
        resources.ApplyResources(Me.GbxAvailableColumns, "GbxAvailableColumns")
        Me.GbxAvailableColumns.Name = "GbxAvailableColumns"
        Me.GbxAvailableColumns.TabStop = False
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'GbxSelectedColumns
        '
        resources.ApplyResources(Me.GbxSelectedColumns, "GbxSelectedColumns")
        Me.GbxSelectedColumns.Controls.Add(Me.BtnDown)
        Me.GbxSelectedColumns.Controls.Add(Me.BtnUp)
        Me.GbxSelectedColumns.Controls.Add(Me.LstSelectedColumns)
        Me.GbxSelectedColumns.Name = "GbxSelectedColumns"
        Me.GbxSelectedColumns.TabStop = False
        '
        'BtnDown
        '
        resources.ApplyResources(Me.BtnDown, "BtnDown")
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.UseVisualStyleBackColor = True
        '
        'BtnUp
        '
        resources.ApplyResources(Me.BtnUp, "BtnUp")
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.UseVisualStyleBackColor = True
        '
        'LstAvailableColumns
        '
        Me.LstAvailableColumns.AllowDrop = True
        resources.ApplyResources(Me.LstAvailableColumns, "LstAvailableColumns")
        Me.LstAvailableColumns.BorderColor = System.Drawing.Color.Black
        Me.LstAvailableColumns.Checkboxes = False
        Me.LstAvailableColumns.ContextMenuStripMultiple = Nothing
        Me.LstAvailableColumns.ContextMenuStripSingle = Nothing
        Me.LstAvailableColumns.DataMember = Nothing
        Me.LstAvailableColumns.DataSourceColumnBinder = DataSourceColumnBinder1
        DragDropRenderer1.ForeColor = System.Drawing.Color.Red
        Me.LstAvailableColumns.DragDropRenderer = DragDropRenderer1
        Me.LstAvailableColumns.Entities = Nothing
        Me.LstAvailableColumns.FullRowSelect = True
        Me.LstAvailableColumns.GridLines = XPTable.Models.GridLines.Both
        Me.LstAvailableColumns.GridLinesContrainedToData = False
        Me.LstAvailableColumns.MultiSelect = True
        Me.LstAvailableColumns.Name = "LstAvailableColumns"
        Me.LstAvailableColumns.UnfocusedBorderColor = System.Drawing.Color.Black
        '
        'LstSelectedColumns
        '
        Me.LstSelectedColumns.AllowDrop = True
        resources.ApplyResources(Me.LstSelectedColumns, "LstSelectedColumns")
        Me.LstSelectedColumns.BorderColor = System.Drawing.Color.Black
        Me.LstSelectedColumns.Checkboxes = False
        Me.LstSelectedColumns.ContextMenuStripMultiple = Nothing
        Me.LstSelectedColumns.ContextMenuStripSingle = Nothing
        Me.LstSelectedColumns.DataMember = Nothing
        Me.LstSelectedColumns.DataSourceColumnBinder = DataSourceColumnBinder2
        DragDropRenderer2.ForeColor = System.Drawing.Color.Red
        Me.LstSelectedColumns.DragDropRenderer = DragDropRenderer2
        Me.LstSelectedColumns.Entities = Nothing
        Me.LstSelectedColumns.FullRowSelect = True
        Me.LstSelectedColumns.GridLines = XPTable.Models.GridLines.Both
        Me.LstSelectedColumns.GridLinesContrainedToData = False
        Me.LstSelectedColumns.MultiSelect = True
        Me.LstSelectedColumns.Name = "LstSelectedColumns"
        Me.LstSelectedColumns.UnfocusedBorderColor = System.Drawing.Color.Black
        '
        'ColumnEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TlpColumns)
        Me.Name = "ColumnEditor"
        Me.TlpColumns.ResumeLayout(False)
        Me.PanButtons.ResumeLayout(False)
        Me.GbxAvailableColumns.ResumeLayout(False)
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxSelectedColumns.ResumeLayout(False)
        CType(Me.LstAvailableColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LstSelectedColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnAddAll As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnRemove As System.Windows.Forms.Button
    Friend WithEvents BtnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents TlpColumns As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanButtons As System.Windows.Forms.Panel
    Friend WithEvents GbxAvailableColumns As System.Windows.Forms.GroupBox
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents GbxSelectedColumns As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDown As System.Windows.Forms.Button
    Friend WithEvents BtnUp As System.Windows.Forms.Button
    Friend WithEvents LstAvailableColumns As MelraLin.UI.Components.Controls.Tables.ColumnTable
    Friend WithEvents LstSelectedColumns As MelraLin.UI.Components.Controls.Tables.ColumnTable

End Class
End Namespace
