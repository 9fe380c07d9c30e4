Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SortEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SortEditor))
        Me.GbxSorting = New System.Windows.Forms.GroupBox()
        Me.TlpSorting = New System.Windows.Forms.TableLayoutPanel()
        Me.CmbSortColumn = New System.Windows.Forms.ComboBox()
        Me.CmbSortOrder = New System.Windows.Forms.ComboBox()
        Me.LblSortColumn = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GbxSorting.SuspendLayout()
        Me.TlpSorting.SuspendLayout()
        Me.SuspendLayout()
        '
        'GbxSorting
        '
        Me.GbxSorting.Controls.Add(Me.TlpSorting)
        resources.ApplyResources(Me.GbxSorting, "GbxSorting")
        Me.GbxSorting.Name = "GbxSorting"
        Me.GbxSorting.TabStop = False
        '
        'TlpSorting
        '
        resources.ApplyResources(Me.TlpSorting, "TlpSorting")
        Me.TlpSorting.Controls.Add(Me.CmbSortColumn, 1, 0)
        Me.TlpSorting.Controls.Add(Me.CmbSortOrder, 3, 0)
        Me.TlpSorting.Controls.Add(Me.LblSortColumn, 0, 0)
        Me.TlpSorting.Controls.Add(Me.Label1, 2, 0)
        Me.TlpSorting.Name = "TlpSorting"
        '
        'CmbSortColumn
        '
        resources.ApplyResources(Me.CmbSortColumn, "CmbSortColumn")
        Me.CmbSortColumn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSortColumn.FormattingEnabled = True
        Me.CmbSortColumn.Name = "CmbSortColumn"
        '
        'CmbSortOrder
        '
        resources.ApplyResources(Me.CmbSortOrder, "CmbSortOrder")
        Me.CmbSortOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSortOrder.FormattingEnabled = True
        Me.CmbSortOrder.Name = "CmbSortOrder"
        '
        'LblSortColumn
        '
        resources.ApplyResources(Me.LblSortColumn, "LblSortColumn")
        Me.LblSortColumn.Name = "LblSortColumn"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'SortEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxSorting)
        Me.Name = "SortEditor"
        Me.GbxSorting.ResumeLayout(False)
        Me.TlpSorting.ResumeLayout(False)
        Me.TlpSorting.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxSorting As System.Windows.Forms.GroupBox
    Friend WithEvents TlpSorting As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CmbSortColumn As System.Windows.Forms.ComboBox
    Friend WithEvents CmbSortOrder As System.Windows.Forms.ComboBox
    Friend WithEvents LblSortColumn As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
End Namespace
