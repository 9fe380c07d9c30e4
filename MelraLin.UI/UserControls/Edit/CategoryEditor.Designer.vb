Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategoryEditor
    Inherits System.Windows.Forms.UserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CategoryEditor))
        Dim DataSourceColumnBinder5 As Global.XPTable.Models.DataSourceColumnBinder = New Global.XPTable.Models.DataSourceColumnBinder()
        Dim DragDropRenderer2 As Global.XPTable.Renderers.DragDropRenderer = New Global.XPTable.Renderers.DragDropRenderer()
        Dim DataSourceColumnBinder6 As Global.XPTable.Models.DataSourceColumnBinder = New Global.XPTable.Models.DataSourceColumnBinder()
        Dim DragDropRenderer3 As Global.XPTable.Renderers.DragDropRenderer = New Global.XPTable.Renderers.DragDropRenderer()
        Me.BtnAddAll = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnRemove = New System.Windows.Forms.Button()
        Me.BtnRemoveAll = New System.Windows.Forms.Button()
        Me.TlpTags = New System.Windows.Forms.TableLayoutPanel()
        Me.PanButtons = New System.Windows.Forms.Panel()
        Me.GbxAvailableCats = New System.Windows.Forms.GroupBox()
        Me.TxtSearch = New MelraLin.UI.Components.Controls.ExtendedBasis.TextBoxEx()
        Me.LstAvailableCats = New MelraLin.UI.Components.Controls.Tables.CategoryTable()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.GbxSelectedCats = New System.Windows.Forms.GroupBox()
        Me.LstSelectedCats = New MelraLin.UI.Components.Controls.Tables.CategoryTable()
        Me.TlpTags.SuspendLayout()
        Me.PanButtons.SuspendLayout()
        Me.GbxAvailableCats.SuspendLayout()
        CType(Me.LstAvailableCats, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxSelectedCats.SuspendLayout()
        CType(Me.LstSelectedCats, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TlpTags.Controls.Add(Me.GbxAvailableCats, 0, 0)
        Me.TlpTags.Controls.Add(Me.GbxSelectedCats, 2, 0)
        Me.TlpTags.Name = "TlpTags"
        '
        'PanButtons
        '
        resources.ApplyResources(Me.PanButtons, "PanButtons")
        Me.PanButtons.Controls.Add(Me.BtnAddAll)
        Me.PanButtons.Controls.Add(Me.BtnAdd)
        Me.PanButtons.Controls.Add(Me.BtnRemoveAll)
        Me.PanButtons.Controls.Add(Me.BtnRemove)
        Me.PanButtons.Name = "PanButtons"
        '
        'GbxAvailableCats
        '
        resources.ApplyResources(Me.GbxAvailableCats, "GbxAvailableCats")
        Me.GbxAvailableCats.Controls.Add(Me.TxtSearch)
        Me.GbxAvailableCats.Controls.Add(Me.LstAvailableCats)
        Me.GbxAvailableCats.Controls.Add(Me.PicImage)
        Me.GbxAvailableCats.Name = "GbxAvailableCats"
        Me.GbxAvailableCats.TabStop = False
        '
        'TxtSearch
        '
        resources.ApplyResources(Me.TxtSearch, "TxtSearch")
        Me.TxtSearch.Name = "TxtSearch"
        '
        'LstAvailableCats
        '
        resources.ApplyResources(Me.LstAvailableCats, "LstAvailableCats")
        Me.LstAvailableCats.AllowDrop = True
        Me.LstAvailableCats.BorderColor = System.Drawing.Color.Black
        Me.LstAvailableCats.Checkboxes = False
        Me.LstAvailableCats.ContextMenuStripMultiple = Nothing
        Me.LstAvailableCats.ContextMenuStripSingle = Nothing
        Me.LstAvailableCats.DataMember = Nothing
        Me.LstAvailableCats.DataSourceColumnBinder = DataSourceColumnBinder5
        Me.LstAvailableCats.DragDropInsertRowOnDrop = True
        DragDropRenderer2.ForeColor = System.Drawing.Color.Red
        Me.LstAvailableCats.DragDropRenderer = DragDropRenderer2
        Me.LstAvailableCats.Entities = Nothing
        Me.LstAvailableCats.FullRowSelect = True
        Me.LstAvailableCats.GridLines = Global.XPTable.Models.GridLines.Both
        Me.LstAvailableCats.GridLinesContrainedToData = False
        Me.LstAvailableCats.MultiSelect = True
        Me.LstAvailableCats.Name = "LstAvailableCats"
        Me.LstAvailableCats.UnfocusedBorderColor = System.Drawing.Color.Black
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'GbxSelectedCats
        '
        resources.ApplyResources(Me.GbxSelectedCats, "GbxSelectedCats")
        Me.GbxSelectedCats.Controls.Add(Me.LstSelectedCats)
        Me.GbxSelectedCats.Name = "GbxSelectedCats"
        Me.GbxSelectedCats.TabStop = False
        '
        'LstSelectedCats
        '
        resources.ApplyResources(Me.LstSelectedCats, "LstSelectedCats")
        Me.LstSelectedCats.AllowDrop = True
        Me.LstSelectedCats.BorderColor = System.Drawing.Color.Black
        Me.LstSelectedCats.Checkboxes = False
        Me.LstSelectedCats.ContextMenuStripMultiple = Nothing
        Me.LstSelectedCats.ContextMenuStripSingle = Nothing
        Me.LstSelectedCats.DataMember = Nothing
        Me.LstSelectedCats.DataSourceColumnBinder = DataSourceColumnBinder6
        Me.LstSelectedCats.DragDropInsertRowOnDrop = True
        DragDropRenderer3.ForeColor = System.Drawing.Color.Red
        Me.LstSelectedCats.DragDropRenderer = DragDropRenderer3
        Me.LstSelectedCats.Entities = Nothing
        Me.LstSelectedCats.FullRowSelect = True
        Me.LstSelectedCats.GridLines = Global.XPTable.Models.GridLines.Both
        Me.LstSelectedCats.GridLinesContrainedToData = False
        Me.LstSelectedCats.MultiSelect = True
        Me.LstSelectedCats.Name = "LstSelectedCats"
        Me.LstSelectedCats.UnfocusedBorderColor = System.Drawing.Color.Black
        '
        'CategoryEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TlpTags)
        Me.Name = "CategoryEditor"
        Me.TlpTags.ResumeLayout(False)
        Me.PanButtons.ResumeLayout(False)
        Me.GbxAvailableCats.ResumeLayout(False)
        Me.GbxAvailableCats.PerformLayout()
        CType(Me.LstAvailableCats, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxSelectedCats.ResumeLayout(False)
        CType(Me.LstSelectedCats, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnAddAll As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnRemove As System.Windows.Forms.Button
    Friend WithEvents BtnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents TlpTags As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanButtons As System.Windows.Forms.Panel
    Friend WithEvents GbxAvailableCats As System.Windows.Forms.GroupBox
    Friend WithEvents LstAvailableCats As UI.Components.Controls.Tables.CategoryTable
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents GbxSelectedCats As System.Windows.Forms.GroupBox
    Friend WithEvents LstSelectedCats As UI.Components.Controls.Tables.CategoryTable
    Friend WithEvents TxtSearch As UI.Components.Controls.ExtendedBasis.TextBoxEx

End Class
End Namespace
