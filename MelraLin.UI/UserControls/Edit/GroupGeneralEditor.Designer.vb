Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GroupGeneralEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager =
                New System.ComponentModel.ComponentResourceManager(GetType(GroupGeneralEditor))
        Me.LblName = New System.Windows.Forms.Label()
        Me.GbxGroup = New System.Windows.Forms.GroupBox()
        Me.TlpGroup = New System.Windows.Forms.TableLayoutPanel()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.LblImage = New System.Windows.Forms.Label()
        Me.CmbIcon = New MelraLin.UI.Components.Controls.ExtendedBasis.ImageComboBox()
        Me.PicGroup = New System.Windows.Forms.PictureBox()
        Me.GbxGroup.SuspendLayout()
        Me.TlpGroup.SuspendLayout()
        CType(Me.PicGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblName
        '
        resources.ApplyResources(Me.LblName, "LblName")
        Me.LblName.Name = "LblName"
        '
        'GbxGroup
        '
        Me.GbxGroup.Controls.Add(Me.TlpGroup)
        Me.GbxGroup.Controls.Add(Me.PicGroup)
        resources.ApplyResources(Me.GbxGroup, "GbxGroup")
        Me.GbxGroup.Name = "GbxGroup"
        Me.GbxGroup.TabStop = False
        '
        'TlpGroup
        '
        resources.ApplyResources(Me.TlpGroup, "TlpGroup")
        Me.TlpGroup.Controls.Add(Me.LblDescription, 0, 1)
        Me.TlpGroup.Controls.Add(Me.LblName, 0, 0)
        Me.TlpGroup.Controls.Add(Me.TxtName, 1, 0)
        Me.TlpGroup.Controls.Add(Me.TxtDescription, 1, 1)
        Me.TlpGroup.Controls.Add(Me.LblImage, 0, 2)
        Me.TlpGroup.Controls.Add(Me.CmbIcon, 1, 2)
        Me.TlpGroup.Name = "TlpGroup"
        '
        'LblDescription
        '
        resources.ApplyResources(Me.LblDescription, "LblDescription")
        Me.LblDescription.Name = "LblDescription"
        '
        'TxtName
        '
        resources.ApplyResources(Me.TxtName, "TxtName")
        Me.TxtName.Name = "TxtName"
        '
        'TxtDescription
        '
        resources.ApplyResources(Me.TxtDescription, "TxtDescription")
        Me.TxtDescription.Name = "TxtDescription"
        '
        'LblImage
        '
        resources.ApplyResources(Me.LblImage, "LblImage")
        Me.LblImage.Name = "LblImage"
        '
        'CmbIcon
        '
        Me.CmbIcon.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.CmbIcon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbIcon.FormattingEnabled = True
        resources.ApplyResources(Me.CmbIcon, "CmbIcon")
        Me.CmbIcon.Name = "CmbIcon"
        '
        'PicGroup
        '
        resources.ApplyResources(Me.PicGroup, "PicGroup")
        Me.PicGroup.Name = "PicGroup"
        Me.PicGroup.TabStop = False
        '
        'GroupGeneralEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxGroup)
        Me.Name = "GroupGeneralEditor"
        Me.GbxGroup.ResumeLayout(False)
        Me.TlpGroup.ResumeLayout(False)
        Me.TlpGroup.PerformLayout()
        CType(Me.PicGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents GbxGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TlpGroup As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents PicGroup As System.Windows.Forms.PictureBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents TxtDescription As System.Windows.Forms.TextBox
    Friend WithEvents LblImage As System.Windows.Forms.Label
    Friend WithEvents CmbIcon As MelraLin.UI.Components.Controls.ExtendedBasis.ImageComboBox
End Class
End Namespace
