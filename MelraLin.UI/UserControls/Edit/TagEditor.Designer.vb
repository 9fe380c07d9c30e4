Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TagEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TagEditor))
        Dim DataSourceColumnBinder1 As XPTable.Models.DataSourceColumnBinder = New XPTable.Models.DataSourceColumnBinder()
        Dim DragDropRenderer1 As XPTable.Renderers.DragDropRenderer = New XPTable.Renderers.DragDropRenderer()
        Dim DataSourceColumnBinder2 As XPTable.Models.DataSourceColumnBinder = New XPTable.Models.DataSourceColumnBinder()
        Dim DragDropRenderer2 As XPTable.Renderers.DragDropRenderer = New XPTable.Renderers.DragDropRenderer()
        Me.BtnAddAll = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnRemove = New System.Windows.Forms.Button()
        Me.BtnRemoveAll = New System.Windows.Forms.Button()
        Me.TlpTags = New System.Windows.Forms.TableLayoutPanel()
        Me.PanButtons = New System.Windows.Forms.Panel()
        Me.GbxAvailableTags = New System.Windows.Forms.GroupBox()
        Me.TxtSearch = New MelraLin.UI.Components.Controls.ExtendedBasis.TextBoxEx()
        Me.BtnAddNewTag = New System.Windows.Forms.Button()
        Me.TxtNewTag = New MelraLin.UI.Components.Controls.ExtendedBasis.TextBoxEx()
        Me.LstAvailableTags = New MelraLin.UI.Components.Controls.Tables.TagTable()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.GbxSelectedTags = New System.Windows.Forms.GroupBox()
        Me.LstSelectedTags = New MelraLin.UI.Components.Controls.Tables.TagTable()
        Me.TotTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.TlpTags.SuspendLayout()
        Me.PanButtons.SuspendLayout()
        Me.GbxAvailableTags.SuspendLayout()
        CType(Me.LstAvailableTags, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxSelectedTags.SuspendLayout()
        CType(Me.LstSelectedTags, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'TlpTags
        '
        resources.ApplyResources(Me.TlpTags, "TlpTags")
        Me.TlpTags.Controls.Add(Me.PanButtons, 1, 0)
        Me.TlpTags.Controls.Add(Me.GbxAvailableTags, 0, 0)
        Me.TlpTags.Controls.Add(Me.GbxSelectedTags, 2, 0)
        Me.TlpTags.Name = "TlpTags"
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
        'GbxAvailableTags
        '
        Me.GbxAvailableTags.Controls.Add(Me.TxtSearch)
        Me.GbxAvailableTags.Controls.Add(Me.BtnAddNewTag)
        Me.GbxAvailableTags.Controls.Add(Me.TxtNewTag)
        Me.GbxAvailableTags.Controls.Add(Me.LstAvailableTags)
        Me.GbxAvailableTags.Controls.Add(Me.PicImage)
        resources.ApplyResources(Me.GbxAvailableTags, "GbxAvailableTags")
        Me.GbxAvailableTags.Name = "GbxAvailableTags"
        Me.GbxAvailableTags.TabStop = False
        '
        'TxtSearch
        '
        resources.ApplyResources(Me.TxtSearch, "TxtSearch")
        Me.TxtSearch.Name = "TxtSearch"
        '
        'BtnAddNewTag
        '
        resources.ApplyResources(Me.BtnAddNewTag, "BtnAddNewTag")
        Me.BtnAddNewTag.Name = "BtnAddNewTag"
        Me.TotTips.SetToolTip(Me.BtnAddNewTag, resources.GetString("BtnAddNewTag.ToolTip"))
        Me.BtnAddNewTag.UseVisualStyleBackColor = True
        '
        'TxtNewTag
        '
        resources.ApplyResources(Me.TxtNewTag, "TxtNewTag")
        Me.TxtNewTag.Name = "TxtNewTag"
        '
        'LstAvailableTags
        '
        Me.LstAvailableTags.AllowDrop = True
        resources.ApplyResources(Me.LstAvailableTags, "LstAvailableTags")
        Me.LstAvailableTags.BorderColor = System.Drawing.Color.Black
        Me.LstAvailableTags.Checkboxes = False
        Me.LstAvailableTags.ContextMenuStripMultiple = Nothing
        Me.LstAvailableTags.ContextMenuStripSingle = Nothing
        Me.LstAvailableTags.DataMember = Nothing
        Me.LstAvailableTags.DataSourceColumnBinder = DataSourceColumnBinder1
        Me.LstAvailableTags.DragDropInsertRowOnDrop = False
        DragDropRenderer1.ForeColor = System.Drawing.Color.Red
        Me.LstAvailableTags.DragDropRenderer = DragDropRenderer1
        Me.LstAvailableTags.Entities = Nothing
        Me.LstAvailableTags.FullRowSelect = True
        Me.LstAvailableTags.GridLines = XPTable.Models.GridLines.Both
        Me.LstAvailableTags.GridLinesContrainedToData = False
        Me.LstAvailableTags.MultiSelect = True
        Me.LstAvailableTags.Name = "LstAvailableTags"
        Me.LstAvailableTags.UnfocusedBorderColor = System.Drawing.Color.Black
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'GbxSelectedTags
        '
        Me.GbxSelectedTags.Controls.Add(Me.LstSelectedTags)
        resources.ApplyResources(Me.GbxSelectedTags, "GbxSelectedTags")
        Me.GbxSelectedTags.Name = "GbxSelectedTags"
        Me.GbxSelectedTags.TabStop = False
        '
        'LstSelectedTags
        '
        Me.LstSelectedTags.AllowDrop = True
        Me.LstSelectedTags.BorderColor = System.Drawing.Color.Black
        Me.LstSelectedTags.Checkboxes = False
        Me.LstSelectedTags.ContextMenuStripMultiple = Nothing
        Me.LstSelectedTags.ContextMenuStripSingle = Nothing
        Me.LstSelectedTags.DataMember = Nothing
        Me.LstSelectedTags.DataSourceColumnBinder = DataSourceColumnBinder2
        resources.ApplyResources(Me.LstSelectedTags, "LstSelectedTags")
        Me.LstSelectedTags.DragDropInsertRowOnDrop = True
        DragDropRenderer2.ForeColor = System.Drawing.Color.Red
        Me.LstSelectedTags.DragDropRenderer = DragDropRenderer2
        Me.LstSelectedTags.Entities = Nothing
        Me.LstSelectedTags.FullRowSelect = True
        Me.LstSelectedTags.GridLines = XPTable.Models.GridLines.Both
        Me.LstSelectedTags.GridLinesContrainedToData = False
        Me.LstSelectedTags.MultiSelect = True
        Me.LstSelectedTags.Name = "LstSelectedTags"
        Me.LstSelectedTags.UnfocusedBorderColor = System.Drawing.Color.Black
        '
        'TagEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TlpTags)
        Me.Name = "TagEditor"
        Me.TlpTags.ResumeLayout(False)
        Me.PanButtons.ResumeLayout(False)
        Me.GbxAvailableTags.ResumeLayout(False)
        Me.GbxAvailableTags.PerformLayout()
        CType(Me.LstAvailableTags, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxSelectedTags.ResumeLayout(False)
        CType(Me.LstSelectedTags, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnAddAll As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnRemove As System.Windows.Forms.Button
    Friend WithEvents BtnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents TlpTags As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanButtons As System.Windows.Forms.Panel
    Friend WithEvents GbxAvailableTags As System.Windows.Forms.GroupBox
    Friend WithEvents LstAvailableTags As UI.Components.Controls.Tables.TagTable
    Friend WithEvents PicImage As PictureBox
    Friend WithEvents GbxSelectedTags As GroupBox
    Friend WithEvents LstSelectedTags As UI.Components.Controls.Tables.TagTable
    Friend WithEvents BtnAddNewTag As System.Windows.Forms.Button
    Friend WithEvents TxtNewTag As UI.Components.Controls.ExtendedBasis.TextBoxEx
    Friend WithEvents TotTips As System.Windows.Forms.ToolTip
    Friend WithEvents TxtSearch As UI.Components.Controls.ExtendedBasis.TextBoxEx
End Class
End Namespace
