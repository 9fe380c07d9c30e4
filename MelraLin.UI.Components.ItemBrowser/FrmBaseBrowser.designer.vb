<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBaseBrowser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBaseBrowser))
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GbxSep1 = New System.Windows.Forms.GroupBox()
        Me.TxtTemplateDescription = New System.Windows.Forms.TextBox()
        Me.LblTemplates = New System.Windows.Forms.Label()
        Me.LstTemplates = New System.Windows.Forms.ListView()
        Me.ClnName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ClnDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImgLargeImages = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgSmallImages = New System.Windows.Forms.ImageList(Me.components)
        Me.LblCategories = New System.Windows.Forms.Label()
        Me.TreCategories = New System.Windows.Forms.TreeView()
        Me.ImgTreeview = New System.Windows.Forms.ImageList(Me.components)
        Me.RdbListviewIcons = New System.Windows.Forms.RadioButton()
        Me.RdbListviewDetails = New System.Windows.Forms.RadioButton()
        Me.TotTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'BtnOk
        '
        resources.ApplyResources(Me.BtnOk, "BtnOk")
        Me.BtnOk.Name = "BtnOk"
        Me.TotTips.SetToolTip(Me.BtnOk, resources.GetString("BtnOk.ToolTip"))
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.TotTips.SetToolTip(Me.BtnCancel, resources.GetString("BtnCancel.ToolTip"))
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'GbxSep1
        '
        resources.ApplyResources(Me.GbxSep1, "GbxSep1")
        Me.GbxSep1.Name = "GbxSep1"
        Me.GbxSep1.TabStop = False
        Me.TotTips.SetToolTip(Me.GbxSep1, resources.GetString("GbxSep1.ToolTip"))
        '
        'TxtTemplateDescription
        '
        resources.ApplyResources(Me.TxtTemplateDescription, "TxtTemplateDescription")
        Me.TxtTemplateDescription.Name = "TxtTemplateDescription"
        Me.TxtTemplateDescription.ReadOnly = True
        Me.TotTips.SetToolTip(Me.TxtTemplateDescription, resources.GetString("TxtTemplateDescription.ToolTip"))
        '
        'LblTemplates
        '
        resources.ApplyResources(Me.LblTemplates, "LblTemplates")
        Me.LblTemplates.Name = "LblTemplates"
        Me.TotTips.SetToolTip(Me.LblTemplates, resources.GetString("LblTemplates.ToolTip"))
        '
        'LstTemplates
        '
        resources.ApplyResources(Me.LstTemplates, "LstTemplates")
        Me.LstTemplates.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClnName, Me.ClnDescription})
        Me.LstTemplates.FullRowSelect = True
        Me.LstTemplates.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LstTemplates.HideSelection = False
        Me.LstTemplates.LargeImageList = Me.ImgLargeImages
        Me.LstTemplates.MultiSelect = False
        Me.LstTemplates.Name = "LstTemplates"
        Me.LstTemplates.SmallImageList = Me.ImgSmallImages
        Me.TotTips.SetToolTip(Me.LstTemplates, resources.GetString("LstTemplates.ToolTip"))
        Me.LstTemplates.UseCompatibleStateImageBehavior = False
        '
        'ClnName
        '
        resources.ApplyResources(Me.ClnName, "ClnName")
        '
        'ClnDescription
        '
        resources.ApplyResources(Me.ClnDescription, "ClnDescription")
        '
        'ImgLargeImages
        '
        Me.ImgLargeImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.ImgLargeImages, "ImgLargeImages")
        Me.ImgLargeImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImgSmallImages
        '
        Me.ImgSmallImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.ImgSmallImages, "ImgSmallImages")
        Me.ImgSmallImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'LblCategories
        '
        resources.ApplyResources(Me.LblCategories, "LblCategories")
        Me.LblCategories.Name = "LblCategories"
        Me.TotTips.SetToolTip(Me.LblCategories, resources.GetString("LblCategories.ToolTip"))
        '
        'TreCategories
        '
        resources.ApplyResources(Me.TreCategories, "TreCategories")
        Me.TreCategories.HideSelection = False
        Me.TreCategories.ImageList = Me.ImgTreeview
        Me.TreCategories.Name = "TreCategories"
        Me.TotTips.SetToolTip(Me.TreCategories, resources.GetString("TreCategories.ToolTip"))
        '
        'ImgTreeview
        '
        Me.ImgTreeview.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        resources.ApplyResources(Me.ImgTreeview, "ImgTreeview")
        Me.ImgTreeview.TransparentColor = System.Drawing.Color.Transparent
        '
        'RdbListviewIcons
        '
        resources.ApplyResources(Me.RdbListviewIcons, "RdbListviewIcons")
        Me.RdbListviewIcons.Name = "RdbListviewIcons"
        Me.TotTips.SetToolTip(Me.RdbListviewIcons, resources.GetString("RdbListviewIcons.ToolTip"))
        Me.RdbListviewIcons.UseVisualStyleBackColor = True
        '
        'RdbListviewDetails
        '
        resources.ApplyResources(Me.RdbListviewDetails, "RdbListviewDetails")
        Me.RdbListviewDetails.Checked = True
        Me.RdbListviewDetails.Name = "RdbListviewDetails"
        Me.RdbListviewDetails.TabStop = True
        Me.TotTips.SetToolTip(Me.RdbListviewDetails, resources.GetString("RdbListviewDetails.ToolTip"))
        Me.RdbListviewDetails.UseVisualStyleBackColor = True
        '
        'FrmBaseBrowser
        '
        Me.AcceptButton = Me.BtnOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RdbListviewIcons)
        Me.Controls.Add(Me.RdbListviewDetails)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GbxSep1)
        Me.Controls.Add(Me.TxtTemplateDescription)
        Me.Controls.Add(Me.LblTemplates)
        Me.Controls.Add(Me.LstTemplates)
        Me.Controls.Add(Me.LblCategories)
        Me.Controls.Add(Me.TreCategories)
        Me.Name = "FrmBaseBrowser"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.TotTips.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RdbListviewIcons As System.Windows.Forms.RadioButton
    Friend WithEvents RdbListviewDetails As System.Windows.Forms.RadioButton
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GbxSep1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtTemplateDescription As System.Windows.Forms.TextBox
    Friend WithEvents LblTemplates As System.Windows.Forms.Label
    Friend WithEvents LstTemplates As System.Windows.Forms.ListView
    Friend WithEvents LblCategories As System.Windows.Forms.Label
    Friend WithEvents TreCategories As System.Windows.Forms.TreeView
    Friend WithEvents ClnName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ClnDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgSmallImages As System.Windows.Forms.ImageList
    Friend WithEvents ImgLargeImages As System.Windows.Forms.ImageList
    Friend WithEvents ImgTreeview As System.Windows.Forms.ImageList
    Friend WithEvents TotTips As System.Windows.Forms.ToolTip

End Class
