Namespace MatchingDataGrid
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MatchingDataGrid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MatchingDataGrid))
        Me.DgvColumns = New System.Windows.Forms.DataGridView()
        Me.DgvData = New System.Windows.Forms.DataGridView()
        Me.CmsCell = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CmsCellEmptySelectedCells = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsCellSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsCellRemoveRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsCellSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmsCellValidateColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmsCellValidateSelectedCells = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.DgvColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CmsCell.SuspendLayout()
        Me.SuspendLayout()
        '
        'DgvColumns
        '
        Me.DgvColumns.AllowUserToAddRows = False
        Me.DgvColumns.AllowUserToResizeRows = False
        Me.DgvColumns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvColumns.ColumnHeadersVisible = False
        Me.DgvColumns.Dock = System.Windows.Forms.DockStyle.Top
        Me.DgvColumns.Location = New System.Drawing.Point(0, 0)
        Me.DgvColumns.Name = "DgvColumns"
        Me.DgvColumns.RowHeadersVisible = False
        Me.DgvColumns.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DgvColumns.ShowEditingIcon = False
        Me.DgvColumns.Size = New System.Drawing.Size(878, 23)
        Me.DgvColumns.TabIndex = 0
        '
        'DgvData
        '
        Me.DgvData.AllowUserToAddRows = False
        Me.DgvData.AllowUserToDeleteRows = False
        Me.DgvData.AllowUserToResizeRows = False
        Me.DgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvData.ColumnHeadersVisible = False
        Me.DgvData.ContextMenuStrip = Me.CmsCell
        Me.DgvData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvData.Location = New System.Drawing.Point(0, 23)
        Me.DgvData.Name = "DgvData"
        Me.DgvData.ReadOnly = True
        Me.DgvData.RowHeadersVisible = False
        Me.DgvData.Size = New System.Drawing.Size(878, 450)
        Me.DgvData.TabIndex = 1
        '
        'CmsCell
        '
        Me.CmsCell.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmsCellEmptySelectedCells, Me.CmsCellSep1, Me.CmsCellRemoveRows, Me.CmsCellSep2, Me.CmsCellValidateColumn, Me.CmsCellValidateSelectedCells})
        Me.CmsCell.Name = "CmsCell"
        Me.CmsCell.Size = New System.Drawing.Size(225, 104)
        '
        'CmsCellEmptySelectedCells
        '
        Me.CmsCellEmptySelectedCells.Image = CType(resources.GetObject("CmsCellEmptySelectedCells.Image"), System.Drawing.Image)
        Me.CmsCellEmptySelectedCells.Name = "CmsCellEmptySelectedCells"
        Me.CmsCellEmptySelectedCells.Size = New System.Drawing.Size(224, 22)
        Me.CmsCellEmptySelectedCells.Text = "Leeg geselecteerde cellen"
        '
        'CmsCellSep1
        '
        Me.CmsCellSep1.Name = "CmsCellSep1"
        Me.CmsCellSep1.Size = New System.Drawing.Size(221, 6)
        '
        'CmsCellRemoveRows
        '
        Me.CmsCellRemoveRows.Image = CType(resources.GetObject("CmsCellRemoveRows.Image"), System.Drawing.Image)
        Me.CmsCellRemoveRows.Name = "CmsCellRemoveRows"
        Me.CmsCellRemoveRows.Size = New System.Drawing.Size(224, 22)
        Me.CmsCellRemoveRows.Text = "Verwijder geselecteerde rijen"
        '
        'CmsCellSep2
        '
        Me.CmsCellSep2.Name = "CmsCellSep2"
        Me.CmsCellSep2.Size = New System.Drawing.Size(221, 6)
        '
        'CmsCellValidateColumn
        '
        Me.CmsCellValidateColumn.Image = CType(resources.GetObject("CmsCellValidateColumn.Image"), System.Drawing.Image)
        Me.CmsCellValidateColumn.Name = "CmsCellValidateColumn"
        Me.CmsCellValidateColumn.Size = New System.Drawing.Size(224, 22)
        Me.CmsCellValidateColumn.Text = "Valideer gehele kolom"
        '
        'CmsCellValidateSelectedCells
        '
        Me.CmsCellValidateSelectedCells.Image = CType(resources.GetObject("CmsCellValidateSelectedCells.Image"), System.Drawing.Image)
        Me.CmsCellValidateSelectedCells.Name = "CmsCellValidateSelectedCells"
        Me.CmsCellValidateSelectedCells.Size = New System.Drawing.Size(224, 22)
        Me.CmsCellValidateSelectedCells.Text = "Valideer geselecteerde cellen"
        '
        'MatchingDataGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DgvData)
        Me.Controls.Add(Me.DgvColumns)
        Me.Name = "MatchingDataGrid"
        Me.Size = New System.Drawing.Size(878, 473)
        CType(Me.DgvColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CmsCell.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents DgvColumns As System.Windows.Forms.DataGridView
    Private WithEvents DgvData As System.Windows.Forms.DataGridView
    Private WithEvents CmsCell As System.Windows.Forms.ContextMenuStrip
    Private WithEvents CmsCellValidateColumn As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CmsCellValidateSelectedCells As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CmsCellEmptySelectedCells As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CmsCellSep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents CmsCellRemoveRows As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CmsCellSep2 As System.Windows.Forms.ToolStripSeparator

End Class
End Namespace
