Namespace Forms.Settings
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmApplicationSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmApplicationSettings))
        Me.TabSettings = New System.Windows.Forms.TabControl()
        Me.TabSettingsGeneral = New System.Windows.Forms.TabPage()
        Me.GbxRecentlyOpened = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblStoreRecentlyOpened = New System.Windows.Forms.Label()
        Me.ChkStoreRecentlyOpened = New System.Windows.Forms.CheckBox()
        Me.GbxStartup = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ChkAutoUpdate = New System.Windows.Forms.CheckBox()
        Me.LblAutoUpdate = New System.Windows.Forms.Label()
        Me.LblShowSplashscreen = New System.Windows.Forms.Label()
        Me.ChkShowSplashscreen = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabSettingsMessages = New System.Windows.Forms.TabPage()
        Me.GbxGeneral = New System.Windows.Forms.GroupBox()
        Me.TlpGeneral = New System.Windows.Forms.TableLayoutPanel()
        Me.ChkConfirmMail = New System.Windows.Forms.CheckBox()
        Me.LblConfirmMail = New System.Windows.Forms.Label()
        Me.ChkConfirmURL = New System.Windows.Forms.CheckBox()
        Me.ChkConfirmUnsavedChanges = New System.Windows.Forms.CheckBox()
        Me.LblConfirmUnsavedChanges = New System.Windows.Forms.Label()
        Me.GbxSep1 = New System.Windows.Forms.GroupBox()
        Me.LblConfirmURL = New System.Windows.Forms.Label()
        Me.LblConfirmLeavingApplication = New System.Windows.Forms.Label()
        Me.ChkConfirmLeavingApplication = New System.Windows.Forms.CheckBox()
        Me.PicGeneral = New System.Windows.Forms.PictureBox()
        Me.TabSettingsColors = New System.Windows.Forms.TabPage()
        Me.GbxColors = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblSortColumnColor = New System.Windows.Forms.Label()
        Me.ChkEnableColorSortColumn = New System.Windows.Forms.CheckBox()
        Me.LblEnableColorSortColumn = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ChkEnableAlternateColor = New System.Windows.Forms.CheckBox()
        Me.LblEnableAlternateColor = New System.Windows.Forms.Label()
        Me.LblAlternateColorSpan = New System.Windows.Forms.Label()
        Me.LblAlternateColor = New System.Windows.Forms.Label()
        Me.NupAlternateColorSpan = New System.Windows.Forms.NumericUpDown()
        Me.PicMaintenance = New System.Windows.Forms.PictureBox()
        Me.TabSettingsLists = New System.Windows.Forms.TabPage()
        Me.GbxTitles = New System.Windows.Forms.GroupBox()
        Me.BtnTitlesReset = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.StaSettings = New System.Windows.Forms.StatusStrip()
        Me.StaSettingsSep1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaSettingsIsDirty = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CntSortColumnColor = New MelraLin.UI.Components.Controls.ColorPicker()
        Me.CntAlternateColor = New MelraLin.UI.Components.Controls.ColorPicker()
        Me.TxtTitles = New MelraLin.UI.Components.Controls.ExtendedBasis.TextboxList()
        Me.TabSettings.SuspendLayout()
        Me.TabSettingsGeneral.SuspendLayout()
        Me.GbxRecentlyOpened.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GbxStartup.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSettingsMessages.SuspendLayout()
        Me.GbxGeneral.SuspendLayout()
        Me.TlpGeneral.SuspendLayout()
        CType(Me.PicGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSettingsColors.SuspendLayout()
        Me.GbxColors.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NupAlternateColorSpan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicMaintenance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSettingsLists.SuspendLayout()
        Me.GbxTitles.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StaSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabSettings
        '
        resources.ApplyResources(Me.TabSettings, "TabSettings")
        Me.TabSettings.Controls.Add(Me.TabSettingsGeneral)
        Me.TabSettings.Controls.Add(Me.TabSettingsMessages)
        Me.TabSettings.Controls.Add(Me.TabSettingsColors)
        Me.TabSettings.Controls.Add(Me.TabSettingsLists)
        Me.TabSettings.Name = "TabSettings"
        Me.TabSettings.SelectedIndex = 0
        '
        'TabSettingsGeneral
        '
        Me.TabSettingsGeneral.Controls.Add(Me.GbxRecentlyOpened)
        Me.TabSettingsGeneral.Controls.Add(Me.GbxStartup)
        Me.TabSettingsGeneral.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.TabSettingsGeneral, "TabSettingsGeneral")
        Me.TabSettingsGeneral.Name = "TabSettingsGeneral"
        Me.TabSettingsGeneral.UseVisualStyleBackColor = True
        '
        'GbxRecentlyOpened
        '
        resources.ApplyResources(Me.GbxRecentlyOpened, "GbxRecentlyOpened")
        Me.GbxRecentlyOpened.Controls.Add(Me.TableLayoutPanel3)
        Me.GbxRecentlyOpened.Name = "GbxRecentlyOpened"
        Me.GbxRecentlyOpened.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.LblStoreRecentlyOpened, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ChkStoreRecentlyOpened, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'LblStoreRecentlyOpened
        '
        resources.ApplyResources(Me.LblStoreRecentlyOpened, "LblStoreRecentlyOpened")
        Me.LblStoreRecentlyOpened.Name = "LblStoreRecentlyOpened"
        '
        'ChkStoreRecentlyOpened
        '
        resources.ApplyResources(Me.ChkStoreRecentlyOpened, "ChkStoreRecentlyOpened")
        Me.ChkStoreRecentlyOpened.Name = "ChkStoreRecentlyOpened"
        Me.ChkStoreRecentlyOpened.UseVisualStyleBackColor = True
        '
        'GbxStartup
        '
        resources.ApplyResources(Me.GbxStartup, "GbxStartup")
        Me.GbxStartup.Controls.Add(Me.TableLayoutPanel2)
        Me.GbxStartup.Name = "GbxStartup"
        Me.GbxStartup.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.ChkAutoUpdate, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LblAutoUpdate, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LblShowSplashscreen, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ChkShowSplashscreen, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'ChkAutoUpdate
        '
        resources.ApplyResources(Me.ChkAutoUpdate, "ChkAutoUpdate")
        Me.ChkAutoUpdate.Name = "ChkAutoUpdate"
        Me.ChkAutoUpdate.UseVisualStyleBackColor = True
        '
        'LblAutoUpdate
        '
        resources.ApplyResources(Me.LblAutoUpdate, "LblAutoUpdate")
        Me.LblAutoUpdate.Name = "LblAutoUpdate"
        '
        'LblShowSplashscreen
        '
        resources.ApplyResources(Me.LblShowSplashscreen, "LblShowSplashscreen")
        Me.LblShowSplashscreen.Name = "LblShowSplashscreen"
        '
        'ChkShowSplashscreen
        '
        resources.ApplyResources(Me.ChkShowSplashscreen, "ChkShowSplashscreen")
        Me.ChkShowSplashscreen.Name = "ChkShowSplashscreen"
        Me.ChkShowSplashscreen.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'TabSettingsMessages
        '
        Me.TabSettingsMessages.Controls.Add(Me.GbxGeneral)
        Me.TabSettingsMessages.Controls.Add(Me.PicGeneral)
        resources.ApplyResources(Me.TabSettingsMessages, "TabSettingsMessages")
        Me.TabSettingsMessages.Name = "TabSettingsMessages"
        Me.TabSettingsMessages.UseVisualStyleBackColor = True
        '
        'GbxGeneral
        '
        resources.ApplyResources(Me.GbxGeneral, "GbxGeneral")
        Me.GbxGeneral.Controls.Add(Me.TlpGeneral)
        Me.GbxGeneral.Name = "GbxGeneral"
        Me.GbxGeneral.TabStop = False
        '
        'TlpGeneral
        '
        resources.ApplyResources(Me.TlpGeneral, "TlpGeneral")
        Me.TlpGeneral.Controls.Add(Me.ChkConfirmMail, 1, 4)
        Me.TlpGeneral.Controls.Add(Me.LblConfirmMail, 0, 4)
        Me.TlpGeneral.Controls.Add(Me.ChkConfirmURL, 1, 3)
        Me.TlpGeneral.Controls.Add(Me.ChkConfirmUnsavedChanges, 1, 0)
        Me.TlpGeneral.Controls.Add(Me.LblConfirmUnsavedChanges, 0, 0)
        Me.TlpGeneral.Controls.Add(Me.GbxSep1, 0, 2)
        Me.TlpGeneral.Controls.Add(Me.LblConfirmURL, 0, 3)
        Me.TlpGeneral.Controls.Add(Me.LblConfirmLeavingApplication, 0, 1)
        Me.TlpGeneral.Controls.Add(Me.ChkConfirmLeavingApplication, 1, 1)
        Me.TlpGeneral.Name = "TlpGeneral"
        '
        'ChkConfirmMail
        '
        resources.ApplyResources(Me.ChkConfirmMail, "ChkConfirmMail")
        Me.ChkConfirmMail.Name = "ChkConfirmMail"
        Me.ChkConfirmMail.UseVisualStyleBackColor = True
        '
        'LblConfirmMail
        '
        resources.ApplyResources(Me.LblConfirmMail, "LblConfirmMail")
        Me.LblConfirmMail.Name = "LblConfirmMail"
        '
        'ChkConfirmURL
        '
        resources.ApplyResources(Me.ChkConfirmURL, "ChkConfirmURL")
        Me.ChkConfirmURL.Name = "ChkConfirmURL"
        Me.ChkConfirmURL.UseVisualStyleBackColor = True
        '
        'ChkConfirmUnsavedChanges
        '
        resources.ApplyResources(Me.ChkConfirmUnsavedChanges, "ChkConfirmUnsavedChanges")
        Me.ChkConfirmUnsavedChanges.Name = "ChkConfirmUnsavedChanges"
        Me.ChkConfirmUnsavedChanges.UseVisualStyleBackColor = True
        '
        'LblConfirmUnsavedChanges
        '
        resources.ApplyResources(Me.LblConfirmUnsavedChanges, "LblConfirmUnsavedChanges")
        Me.LblConfirmUnsavedChanges.Name = "LblConfirmUnsavedChanges"
        '
        'GbxSep1
        '
        resources.ApplyResources(Me.GbxSep1, "GbxSep1")
        Me.TlpGeneral.SetColumnSpan(Me.GbxSep1, 2)
        Me.GbxSep1.Name = "GbxSep1"
        Me.GbxSep1.TabStop = False
        '
        'LblConfirmURL
        '
        resources.ApplyResources(Me.LblConfirmURL, "LblConfirmURL")
        Me.LblConfirmURL.Name = "LblConfirmURL"
        '
        'LblConfirmLeavingApplication
        '
        resources.ApplyResources(Me.LblConfirmLeavingApplication, "LblConfirmLeavingApplication")
        Me.LblConfirmLeavingApplication.Name = "LblConfirmLeavingApplication"
        '
        'ChkConfirmLeavingApplication
        '
        resources.ApplyResources(Me.ChkConfirmLeavingApplication, "ChkConfirmLeavingApplication")
        Me.ChkConfirmLeavingApplication.Name = "ChkConfirmLeavingApplication"
        Me.ChkConfirmLeavingApplication.UseVisualStyleBackColor = True
        '
        'PicGeneral
        '
        resources.ApplyResources(Me.PicGeneral, "PicGeneral")
        Me.PicGeneral.Name = "PicGeneral"
        Me.PicGeneral.TabStop = False
        '
        'TabSettingsColors
        '
        Me.TabSettingsColors.Controls.Add(Me.GbxColors)
        Me.TabSettingsColors.Controls.Add(Me.PicMaintenance)
        resources.ApplyResources(Me.TabSettingsColors, "TabSettingsColors")
        Me.TabSettingsColors.Name = "TabSettingsColors"
        Me.TabSettingsColors.UseVisualStyleBackColor = True
        '
        'GbxColors
        '
        Me.GbxColors.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.GbxColors, "GbxColors")
        Me.GbxColors.Name = "GbxColors"
        Me.GbxColors.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.CntSortColumnColor, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.LblSortColumnColor, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.ChkEnableColorSortColumn, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LblEnableColorSortColumn, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ChkEnableAlternateColor, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblEnableAlternateColor, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblAlternateColorSpan, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblAlternateColor, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CntAlternateColor, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.NupAlternateColorSpan, 1, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'LblSortColumnColor
        '
        resources.ApplyResources(Me.LblSortColumnColor, "LblSortColumnColor")
        Me.LblSortColumnColor.Name = "LblSortColumnColor"
        '
        'ChkEnableColorSortColumn
        '
        resources.ApplyResources(Me.ChkEnableColorSortColumn, "ChkEnableColorSortColumn")
        Me.ChkEnableColorSortColumn.Name = "ChkEnableColorSortColumn"
        Me.ChkEnableColorSortColumn.UseVisualStyleBackColor = True
        '
        'LblEnableColorSortColumn
        '
        resources.ApplyResources(Me.LblEnableColorSortColumn, "LblEnableColorSortColumn")
        Me.LblEnableColorSortColumn.Name = "LblEnableColorSortColumn"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.TableLayoutPanel1.SetColumnSpan(Me.GroupBox2, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'ChkEnableAlternateColor
        '
        resources.ApplyResources(Me.ChkEnableAlternateColor, "ChkEnableAlternateColor")
        Me.ChkEnableAlternateColor.Name = "ChkEnableAlternateColor"
        Me.ChkEnableAlternateColor.UseVisualStyleBackColor = True
        '
        'LblEnableAlternateColor
        '
        resources.ApplyResources(Me.LblEnableAlternateColor, "LblEnableAlternateColor")
        Me.LblEnableAlternateColor.Name = "LblEnableAlternateColor"
        '
        'LblAlternateColorSpan
        '
        resources.ApplyResources(Me.LblAlternateColorSpan, "LblAlternateColorSpan")
        Me.LblAlternateColorSpan.Name = "LblAlternateColorSpan"
        '
        'LblAlternateColor
        '
        resources.ApplyResources(Me.LblAlternateColor, "LblAlternateColor")
        Me.LblAlternateColor.Name = "LblAlternateColor"
        '
        'NupAlternateColorSpan
        '
        resources.ApplyResources(Me.NupAlternateColorSpan, "NupAlternateColorSpan")
        Me.NupAlternateColorSpan.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NupAlternateColorSpan.Name = "NupAlternateColorSpan"
        Me.NupAlternateColorSpan.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PicMaintenance
        '
        resources.ApplyResources(Me.PicMaintenance, "PicMaintenance")
        Me.PicMaintenance.Name = "PicMaintenance"
        Me.PicMaintenance.TabStop = False
        '
        'TabSettingsLists
        '
        Me.TabSettingsLists.Controls.Add(Me.GbxTitles)
        Me.TabSettingsLists.Controls.Add(Me.PictureBox2)
        resources.ApplyResources(Me.TabSettingsLists, "TabSettingsLists")
        Me.TabSettingsLists.Name = "TabSettingsLists"
        Me.TabSettingsLists.UseVisualStyleBackColor = True
        '
        'GbxTitles
        '
        resources.ApplyResources(Me.GbxTitles, "GbxTitles")
        Me.GbxTitles.Controls.Add(Me.BtnTitlesReset)
        Me.GbxTitles.Controls.Add(Me.TxtTitles)
        Me.GbxTitles.Name = "GbxTitles"
        Me.GbxTitles.TabStop = False
        '
        'BtnTitlesReset
        '
        resources.ApplyResources(Me.BtnTitlesReset, "BtnTitlesReset")
        Me.BtnTitlesReset.Name = "BtnTitlesReset"
        Me.BtnTitlesReset.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        resources.ApplyResources(Me.BtnOk, "BtnOk")
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'StaSettings
        '
        Me.StaSettings.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StaSettings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaSettingsSep1, Me.StaSettingsIsDirty})
        resources.ApplyResources(Me.StaSettings, "StaSettings")
        Me.StaSettings.Name = "StaSettings"
        Me.StaSettings.SizingGrip = False
        '
        'StaSettingsSep1
        '
        Me.StaSettingsSep1.Name = "StaSettingsSep1"
        resources.ApplyResources(Me.StaSettingsSep1, "StaSettingsSep1")
        Me.StaSettingsSep1.Spring = True
        '
        'StaSettingsIsDirty
        '
        resources.ApplyResources(Me.StaSettingsIsDirty, "StaSettingsIsDirty")
        Me.StaSettingsIsDirty.Name = "StaSettingsIsDirty"
        '
        'CntSortColumnColor
        '
        Me.CntSortColumnColor.ChosenColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.CntSortColumnColor.DefaultColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Me.CntSortColumnColor, "CntSortColumnColor")
        Me.CntSortColumnColor.Name = "CntSortColumnColor"
        '
        'CntAlternateColor
        '
        Me.CntAlternateColor.ChosenColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.CntAlternateColor.DefaultColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Me.CntAlternateColor, "CntAlternateColor")
        Me.CntAlternateColor.Name = "CntAlternateColor"
        '
        'TxtTitles
        '
        resources.ApplyResources(Me.TxtTitles, "TxtTitles")
        Me.TxtTitles.Name = "TxtTitles"
        '
        'FrmApplicationSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.Controls.Add(Me.StaSettings)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.TabSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmApplicationSettings"
        Me.TabSettings.ResumeLayout(False)
        Me.TabSettingsGeneral.ResumeLayout(False)
        Me.GbxRecentlyOpened.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GbxStartup.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSettingsMessages.ResumeLayout(False)
        Me.GbxGeneral.ResumeLayout(False)
        Me.TlpGeneral.ResumeLayout(False)
        Me.TlpGeneral.PerformLayout()
        CType(Me.PicGeneral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSettingsColors.ResumeLayout(False)
        Me.GbxColors.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.NupAlternateColorSpan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicMaintenance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSettingsLists.ResumeLayout(False)
        Me.GbxTitles.ResumeLayout(False)
        Me.GbxTitles.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StaSettings.ResumeLayout(False)
        Me.StaSettings.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabSettings As System.Windows.Forms.TabControl
    Friend WithEvents TabSettingsGeneral As System.Windows.Forms.TabPage
    Friend WithEvents TabSettingsMessages As System.Windows.Forms.TabPage
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents StaSettings As System.Windows.Forms.StatusStrip
    Friend WithEvents StaSettingsSep1 As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents StaSettingsIsDirty As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GbxGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents TlpGeneral As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PicGeneral As System.Windows.Forms.PictureBox
    Friend WithEvents TabSettingsColors As System.Windows.Forms.TabPage
    Friend WithEvents PicMaintenance As System.Windows.Forms.PictureBox
    Friend WithEvents GbxColors As System.Windows.Forms.GroupBox
    Friend WithEvents ChkConfirmUnsavedChanges As System.Windows.Forms.CheckBox
    Friend WithEvents LblConfirmUnsavedChanges As System.Windows.Forms.Label
    Friend WithEvents ChkConfirmMail As System.Windows.Forms.CheckBox
    Friend WithEvents LblConfirmMail As System.Windows.Forms.Label
    Friend WithEvents ChkConfirmURL As System.Windows.Forms.CheckBox
    Friend WithEvents GbxSep1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblConfirmURL As System.Windows.Forms.Label
    Friend WithEvents LblConfirmLeavingApplication As System.Windows.Forms.Label
    Friend WithEvents ChkConfirmLeavingApplication As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ChkEnableAlternateColor As System.Windows.Forms.CheckBox
    Friend WithEvents LblEnableAlternateColor As System.Windows.Forms.Label
    Friend WithEvents LblAlternateColorSpan As System.Windows.Forms.Label
    Friend WithEvents LblAlternateColor As System.Windows.Forms.Label
    Friend WithEvents CntAlternateColor As MelraLin.UI.Components.Controls.ColorPicker
    Friend WithEvents CntSortColumnColor As MelraLin.UI.Components.Controls.ColorPicker
    Friend WithEvents LblSortColumnColor As System.Windows.Forms.Label
    Friend WithEvents ChkEnableColorSortColumn As System.Windows.Forms.CheckBox
    Friend WithEvents LblEnableColorSortColumn As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents NupAlternateColorSpan As System.Windows.Forms.NumericUpDown
    Friend WithEvents GbxStartup As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblShowSplashscreen As System.Windows.Forms.Label
    Friend WithEvents ChkShowSplashscreen As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents LblAutoUpdate As System.Windows.Forms.Label
    Friend WithEvents TabSettingsLists As System.Windows.Forms.TabPage
    Friend WithEvents GbxTitles As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtTitles As MelraLin.UI.Components.Controls.ExtendedBasis.TextboxList
    Friend WithEvents BtnTitlesReset As System.Windows.Forms.Button
    Friend WithEvents GbxRecentlyOpened As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblStoreRecentlyOpened As System.Windows.Forms.Label
    Friend WithEvents ChkStoreRecentlyOpened As System.Windows.Forms.CheckBox
End Class
End Namespace
