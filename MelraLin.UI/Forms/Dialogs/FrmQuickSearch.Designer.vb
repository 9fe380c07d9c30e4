Namespace Forms.Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmQuickSearch
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmQuickSearch))
        Me.PicQuickSearch = New System.Windows.Forms.PictureBox()
        Me.TabSearch = New System.Windows.Forms.TabControl()
        Me.TabSearchContacts = New System.Windows.Forms.TabPage()
        Me.CmbContactsView = New MelraLin.UI.Components.Controls.ExtendedBasis.ImageComboBox()
        Me.LblContactsView = New System.Windows.Forms.Label()
        Me.LblContactsSearchIn = New System.Windows.Forms.Label()
        Me.CmbContactsSearchIn = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtContactsLastname = New System.Windows.Forms.TextBox()
        Me.TxtContactsMiddlename = New System.Windows.Forms.TextBox()
        Me.TxtContactsFirstname = New System.Windows.Forms.TextBox()
        Me.LblContactsLastname = New System.Windows.Forms.Label()
        Me.LblContactsMiddlename = New System.Windows.Forms.Label()
        Me.LblContactsFirstname = New System.Windows.Forms.Label()
        Me.TabSearchCompanies = New System.Windows.Forms.TabPage()
        Me.CmbCompaniesView = New MelraLin.UI.Components.Controls.ExtendedBasis.ImageComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbCompaniesSearchIn = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtCompanyBranche = New System.Windows.Forms.TextBox()
        Me.LblCompanyBranche = New System.Windows.Forms.Label()
        Me.TxtCompanyName = New System.Windows.Forms.TextBox()
        Me.LblCompanyName = New System.Windows.Forms.Label()
        Me.ImgQuickSearch = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        CType(Me.PicQuickSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSearch.SuspendLayout()
        Me.TabSearchContacts.SuspendLayout()
        Me.TabSearchCompanies.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicQuickSearch
        '
        resources.ApplyResources(Me.PicQuickSearch, "PicQuickSearch")
        Me.PicQuickSearch.Name = "PicQuickSearch"
        Me.PicQuickSearch.TabStop = False
        '
        'TabSearch
        '
        resources.ApplyResources(Me.TabSearch, "TabSearch")
        Me.TabSearch.Controls.Add(Me.TabSearchContacts)
        Me.TabSearch.Controls.Add(Me.TabSearchCompanies)
        Me.TabSearch.ImageList = Me.ImgQuickSearch
        Me.TabSearch.Name = "TabSearch"
        Me.TabSearch.SelectedIndex = 0
        '
        'TabSearchContacts
        '
        resources.ApplyResources(Me.TabSearchContacts, "TabSearchContacts")
        Me.TabSearchContacts.Controls.Add(Me.CmbContactsView)
        Me.TabSearchContacts.Controls.Add(Me.LblContactsView)
        Me.TabSearchContacts.Controls.Add(Me.LblContactsSearchIn)
        Me.TabSearchContacts.Controls.Add(Me.CmbContactsSearchIn)
        Me.TabSearchContacts.Controls.Add(Me.GroupBox2)
        Me.TabSearchContacts.Controls.Add(Me.TxtContactsLastname)
        Me.TabSearchContacts.Controls.Add(Me.TxtContactsMiddlename)
        Me.TabSearchContacts.Controls.Add(Me.TxtContactsFirstname)
        Me.TabSearchContacts.Controls.Add(Me.LblContactsLastname)
        Me.TabSearchContacts.Controls.Add(Me.LblContactsMiddlename)
        Me.TabSearchContacts.Controls.Add(Me.LblContactsFirstname)
        Me.TabSearchContacts.Name = "TabSearchContacts"
        Me.TabSearchContacts.UseVisualStyleBackColor = True
        '
        'CmbContactsView
        '
        resources.ApplyResources(Me.CmbContactsView, "CmbContactsView")
        Me.CmbContactsView.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.CmbContactsView.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbContactsView.FormattingEnabled = True
        Me.CmbContactsView.Name = "CmbContactsView"
        '
        'LblContactsView
        '
        resources.ApplyResources(Me.LblContactsView, "LblContactsView")
        Me.LblContactsView.Name = "LblContactsView"
        '
        'LblContactsSearchIn
        '
        resources.ApplyResources(Me.LblContactsSearchIn, "LblContactsSearchIn")
        Me.LblContactsSearchIn.Name = "LblContactsSearchIn"
        '
        'CmbContactsSearchIn
        '
        resources.ApplyResources(Me.CmbContactsSearchIn, "CmbContactsSearchIn")
        Me.CmbContactsSearchIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbContactsSearchIn.FormattingEnabled = True
        Me.CmbContactsSearchIn.Name = "CmbContactsSearchIn"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TxtContactsLastname
        '
        resources.ApplyResources(Me.TxtContactsLastname, "TxtContactsLastname")
        Me.TxtContactsLastname.Name = "TxtContactsLastname"
        '
        'TxtContactsMiddlename
        '
        resources.ApplyResources(Me.TxtContactsMiddlename, "TxtContactsMiddlename")
        Me.TxtContactsMiddlename.Name = "TxtContactsMiddlename"
        '
        'TxtContactsFirstname
        '
        resources.ApplyResources(Me.TxtContactsFirstname, "TxtContactsFirstname")
        Me.TxtContactsFirstname.Name = "TxtContactsFirstname"
        '
        'LblContactsLastname
        '
        resources.ApplyResources(Me.LblContactsLastname, "LblContactsLastname")
        Me.LblContactsLastname.Name = "LblContactsLastname"
        '
        'LblContactsMiddlename
        '
        resources.ApplyResources(Me.LblContactsMiddlename, "LblContactsMiddlename")
        Me.LblContactsMiddlename.Name = "LblContactsMiddlename"
        '
        'LblContactsFirstname
        '
        resources.ApplyResources(Me.LblContactsFirstname, "LblContactsFirstname")
        Me.LblContactsFirstname.Name = "LblContactsFirstname"
        '
        'TabSearchCompanies
        '
        resources.ApplyResources(Me.TabSearchCompanies, "TabSearchCompanies")
        Me.TabSearchCompanies.Controls.Add(Me.CmbCompaniesView)
        Me.TabSearchCompanies.Controls.Add(Me.Label3)
        Me.TabSearchCompanies.Controls.Add(Me.Label4)
        Me.TabSearchCompanies.Controls.Add(Me.CmbCompaniesSearchIn)
        Me.TabSearchCompanies.Controls.Add(Me.GroupBox1)
        Me.TabSearchCompanies.Controls.Add(Me.TxtCompanyBranche)
        Me.TabSearchCompanies.Controls.Add(Me.LblCompanyBranche)
        Me.TabSearchCompanies.Controls.Add(Me.TxtCompanyName)
        Me.TabSearchCompanies.Controls.Add(Me.LblCompanyName)
        Me.TabSearchCompanies.Name = "TabSearchCompanies"
        Me.TabSearchCompanies.UseVisualStyleBackColor = True
        '
        'CmbCompaniesView
        '
        resources.ApplyResources(Me.CmbCompaniesView, "CmbCompaniesView")
        Me.CmbCompaniesView.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.CmbCompaniesView.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCompaniesView.FormattingEnabled = True
        Me.CmbCompaniesView.Name = "CmbCompaniesView"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'CmbCompaniesSearchIn
        '
        resources.ApplyResources(Me.CmbCompaniesSearchIn, "CmbCompaniesSearchIn")
        Me.CmbCompaniesSearchIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCompaniesSearchIn.FormattingEnabled = True
        Me.CmbCompaniesSearchIn.Name = "CmbCompaniesSearchIn"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TxtCompanyBranche
        '
        resources.ApplyResources(Me.TxtCompanyBranche, "TxtCompanyBranche")
        Me.TxtCompanyBranche.Name = "TxtCompanyBranche"
        '
        'LblCompanyBranche
        '
        resources.ApplyResources(Me.LblCompanyBranche, "LblCompanyBranche")
        Me.LblCompanyBranche.Name = "LblCompanyBranche"
        '
        'TxtCompanyName
        '
        resources.ApplyResources(Me.TxtCompanyName, "TxtCompanyName")
        Me.TxtCompanyName.Name = "TxtCompanyName"
        '
        'LblCompanyName
        '
        resources.ApplyResources(Me.LblCompanyName, "LblCompanyName")
        Me.LblCompanyName.Name = "LblCompanyName"
        '
        'ImgQuickSearch
        '
        Me.ImgQuickSearch.ImageStream = CType(resources.GetObject("ImgQuickSearch.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgQuickSearch.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgQuickSearch.Images.SetKeyName(0, "user.png")
        Me.ImgQuickSearch.Images.SetKeyName(1, "building.png")
        '
        'BtnSearch
        '
        resources.ApplyResources(Me.BtnSearch, "BtnSearch")
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FrmQuickSearch
        '
        Me.AcceptButton = Me.BtnSearch
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnSearch)
        Me.Controls.Add(Me.TabSearch)
        Me.Controls.Add(Me.PicQuickSearch)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmQuickSearch"
        CType(Me.PicQuickSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSearch.ResumeLayout(False)
        Me.TabSearchContacts.ResumeLayout(False)
        Me.TabSearchContacts.PerformLayout()
        Me.TabSearchCompanies.ResumeLayout(False)
        Me.TabSearchCompanies.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PicQuickSearch As System.Windows.Forms.PictureBox
    Friend WithEvents TabSearch As System.Windows.Forms.TabControl
    Friend WithEvents TabSearchContacts As System.Windows.Forms.TabPage
    Friend WithEvents TxtContactsLastname As System.Windows.Forms.TextBox
    Friend WithEvents TxtContactsMiddlename As System.Windows.Forms.TextBox
    Friend WithEvents TxtContactsFirstname As System.Windows.Forms.TextBox
    Friend WithEvents LblContactsLastname As System.Windows.Forms.Label
    Friend WithEvents LblContactsMiddlename As System.Windows.Forms.Label
    Friend WithEvents LblContactsFirstname As System.Windows.Forms.Label
    Friend WithEvents TabSearchCompanies As System.Windows.Forms.TabPage
    Friend WithEvents ImgQuickSearch As System.Windows.Forms.ImageList
    Friend WithEvents TxtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents LblCompanyName As System.Windows.Forms.Label
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents TxtCompanyBranche As System.Windows.Forms.TextBox
    Friend WithEvents LblCompanyBranche As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblContactsView As System.Windows.Forms.Label
    Friend WithEvents LblContactsSearchIn As System.Windows.Forms.Label
    Friend WithEvents CmbContactsSearchIn As System.Windows.Forms.ComboBox
    Friend WithEvents CmbContactsView As MelraLin.UI.Components.Controls.ExtendedBasis.ImageComboBox
    Friend WithEvents CmbCompaniesView As MelraLin.UI.Components.Controls.ExtendedBasis.ImageComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbCompaniesSearchIn As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
End Namespace
