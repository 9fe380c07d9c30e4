Imports MelraLin.UI.Components.Controls.ExtendedBasis
Imports MelraLin.UI.Components.WithCaption.WithLabel

Namespace Forms.Settings
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddressbookSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddressbookSettings))
        Me.TabSettings = New System.Windows.Forms.TabControl()
        Me.TabSettingsInformation = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnInformationDebug = New System.Windows.Forms.Button()
        Me.TlpInformation = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtAddressbookIsReadOnly = New System.Windows.Forms.TextBox()
        Me.LblAddressbookIsReadOnly = New System.Windows.Forms.Label()
        Me.TxtAddressbookFilesize = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtAddressbookPath = New System.Windows.Forms.TextBox()
        Me.LblAddressbookPath = New System.Windows.Forms.Label()
        Me.TxtAddressbookFilename = New System.Windows.Forms.TextBox()
        Me.LblAddressbookFilename = New System.Windows.Forms.Label()
        Me.TxtAddressbookVersion = New System.Windows.Forms.TextBox()
        Me.LblAddressbookVersion = New System.Windows.Forms.Label()
        Me.LblAddressbookDisp = New System.Windows.Forms.Label()
        Me.TxtAddressbookNameReadOnly = New System.Windows.Forms.TextBox()
        Me.GbxSep1 = New System.Windows.Forms.GroupBox()
        Me.GbxSep2 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabSettingsGeneral = New System.Windows.Forms.TabPage()
        Me.GbxGeneral = New System.Windows.Forms.GroupBox()
        Me.TlpGeneral = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtLogoInformation = New System.Windows.Forms.TextBox()
        Me.LblLogo = New System.Windows.Forms.Label()
        Me.TxtAddressbookPhone = New System.Windows.Forms.TextBox()
        Me.LblAddressbookPhone = New System.Windows.Forms.Label()
        Me.TxtAddressbookEmail = New System.Windows.Forms.TextBox()
        Me.LblAddressbookEmail = New System.Windows.Forms.Label()
        Me.TxtAddressbookAdministrator = New System.Windows.Forms.TextBox()
        Me.LblAddressbookAdministrator = New System.Windows.Forms.Label()
        Me.TxtAddressbookDescription = New System.Windows.Forms.TextBox()
        Me.LblAddressbookDescription = New System.Windows.Forms.Label()
        Me.LblAddressbookNameDisp2 = New System.Windows.Forms.Label()
        Me.TxtAddressbookName = New System.Windows.Forms.TextBox()
        Me.GbxSep3 = New System.Windows.Forms.GroupBox()
        Me.GbxSep4 = New System.Windows.Forms.GroupBox()
        Me.PicLogo = New MelraLin.UI.Components.Controls.ExtendedBasis.PictureBoxAutoSize()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnClearLogo = New System.Windows.Forms.Button()
        Me.BtnBrowseLogo = New System.Windows.Forms.Button()
        Me.PicGeneral = New System.Windows.Forms.PictureBox()
        Me.TabSettingsMaintenance = New System.Windows.Forms.TabPage()
        Me.GbxIntegrity = New System.Windows.Forms.GroupBox()
        Me.LblIntegrity = New System.Windows.Forms.Label()
        Me.BtnIntegrity = New System.Windows.Forms.Button()
        Me.GbxDefragmentate = New System.Windows.Forms.GroupBox()
        Me.LblDefragmentate = New System.Windows.Forms.Label()
        Me.BtnDefragmentate = New System.Windows.Forms.Button()
        Me.PicMaintenance = New System.Windows.Forms.PictureBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.StaSettings = New System.Windows.Forms.StatusStrip()
        Me.StaSettingsSep1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaSettingsIsDirty = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabSettings.SuspendLayout()
        Me.TabSettingsInformation.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TlpInformation.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSettingsGeneral.SuspendLayout()
        Me.GbxGeneral.SuspendLayout()
        Me.TlpGeneral.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PicGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSettingsMaintenance.SuspendLayout()
        Me.GbxIntegrity.SuspendLayout()
        Me.GbxDefragmentate.SuspendLayout()
        CType(Me.PicMaintenance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StaSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabSettings
        '
        resources.ApplyResources(Me.TabSettings, "TabSettings")
        Me.TabSettings.Controls.Add(Me.TabSettingsInformation)
        Me.TabSettings.Controls.Add(Me.TabSettingsGeneral)
        Me.TabSettings.Controls.Add(Me.TabSettingsMaintenance)
        Me.TabSettings.Name = "TabSettings"
        Me.TabSettings.SelectedIndex = 0
        '
        'TabSettingsInformation
        '
        resources.ApplyResources(Me.TabSettingsInformation, "TabSettingsInformation")
        Me.TabSettingsInformation.Controls.Add(Me.Label2)
        Me.TabSettingsInformation.Controls.Add(Me.GroupBox1)
        Me.TabSettingsInformation.Controls.Add(Me.PictureBox1)
        Me.TabSettingsInformation.Name = "TabSettingsInformation"
        Me.TabSettingsInformation.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.SystemColors.Info
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Name = "Label2"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.BtnInformationDebug)
        Me.GroupBox1.Controls.Add(Me.TlpInformation)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'BtnInformationDebug
        '
        resources.ApplyResources(Me.BtnInformationDebug, "BtnInformationDebug")
        Me.BtnInformationDebug.Name = "BtnInformationDebug"
        Me.BtnInformationDebug.UseVisualStyleBackColor = True
        '
        'TlpInformation
        '
        resources.ApplyResources(Me.TlpInformation, "TlpInformation")
        Me.TlpInformation.Controls.Add(Me.TxtAddressbookIsReadOnly, 1, 7)
        Me.TlpInformation.Controls.Add(Me.LblAddressbookIsReadOnly, 0, 7)
        Me.TlpInformation.Controls.Add(Me.TxtAddressbookFilesize, 1, 5)
        Me.TlpInformation.Controls.Add(Me.Label1, 0, 5)
        Me.TlpInformation.Controls.Add(Me.TxtAddressbookPath, 1, 4)
        Me.TlpInformation.Controls.Add(Me.LblAddressbookPath, 0, 4)
        Me.TlpInformation.Controls.Add(Me.TxtAddressbookFilename, 1, 3)
        Me.TlpInformation.Controls.Add(Me.LblAddressbookFilename, 0, 3)
        Me.TlpInformation.Controls.Add(Me.TxtAddressbookVersion, 1, 1)
        Me.TlpInformation.Controls.Add(Me.LblAddressbookVersion, 0, 1)
        Me.TlpInformation.Controls.Add(Me.LblAddressbookDisp, 0, 0)
        Me.TlpInformation.Controls.Add(Me.TxtAddressbookNameReadOnly, 1, 0)
        Me.TlpInformation.Controls.Add(Me.GbxSep1, 0, 2)
        Me.TlpInformation.Controls.Add(Me.GbxSep2, 0, 6)
        Me.TlpInformation.Name = "TlpInformation"
        '
        'TxtAddressbookIsReadOnly
        '
        resources.ApplyResources(Me.TxtAddressbookIsReadOnly, "TxtAddressbookIsReadOnly")
        Me.TxtAddressbookIsReadOnly.Name = "TxtAddressbookIsReadOnly"
        Me.TxtAddressbookIsReadOnly.ReadOnly = True
        '
        'LblAddressbookIsReadOnly
        '
        resources.ApplyResources(Me.LblAddressbookIsReadOnly, "LblAddressbookIsReadOnly")
        Me.LblAddressbookIsReadOnly.Name = "LblAddressbookIsReadOnly"
        '
        'TxtAddressbookFilesize
        '
        resources.ApplyResources(Me.TxtAddressbookFilesize, "TxtAddressbookFilesize")
        Me.TxtAddressbookFilesize.Name = "TxtAddressbookFilesize"
        Me.TxtAddressbookFilesize.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TxtAddressbookPath
        '
        resources.ApplyResources(Me.TxtAddressbookPath, "TxtAddressbookPath")
        Me.TxtAddressbookPath.Name = "TxtAddressbookPath"
        Me.TxtAddressbookPath.ReadOnly = True
        '
        'LblAddressbookPath
        '
        resources.ApplyResources(Me.LblAddressbookPath, "LblAddressbookPath")
        Me.LblAddressbookPath.Name = "LblAddressbookPath"
        '
        'TxtAddressbookFilename
        '
        resources.ApplyResources(Me.TxtAddressbookFilename, "TxtAddressbookFilename")
        Me.TxtAddressbookFilename.Name = "TxtAddressbookFilename"
        Me.TxtAddressbookFilename.ReadOnly = True
        '
        'LblAddressbookFilename
        '
        resources.ApplyResources(Me.LblAddressbookFilename, "LblAddressbookFilename")
        Me.LblAddressbookFilename.Name = "LblAddressbookFilename"
        '
        'TxtAddressbookVersion
        '
        resources.ApplyResources(Me.TxtAddressbookVersion, "TxtAddressbookVersion")
        Me.TxtAddressbookVersion.Name = "TxtAddressbookVersion"
        Me.TxtAddressbookVersion.ReadOnly = True
        '
        'LblAddressbookVersion
        '
        resources.ApplyResources(Me.LblAddressbookVersion, "LblAddressbookVersion")
        Me.LblAddressbookVersion.Name = "LblAddressbookVersion"
        '
        'LblAddressbookDisp
        '
        resources.ApplyResources(Me.LblAddressbookDisp, "LblAddressbookDisp")
        Me.LblAddressbookDisp.Name = "LblAddressbookDisp"
        '
        'TxtAddressbookNameReadOnly
        '
        resources.ApplyResources(Me.TxtAddressbookNameReadOnly, "TxtAddressbookNameReadOnly")
        Me.TxtAddressbookNameReadOnly.Name = "TxtAddressbookNameReadOnly"
        Me.TxtAddressbookNameReadOnly.ReadOnly = True
        '
        'GbxSep1
        '
        resources.ApplyResources(Me.GbxSep1, "GbxSep1")
        Me.TlpInformation.SetColumnSpan(Me.GbxSep1, 2)
        Me.GbxSep1.Name = "GbxSep1"
        Me.GbxSep1.TabStop = False
        '
        'GbxSep2
        '
        resources.ApplyResources(Me.GbxSep2, "GbxSep2")
        Me.TlpInformation.SetColumnSpan(Me.GbxSep2, 2)
        Me.GbxSep2.Name = "GbxSep2"
        Me.GbxSep2.TabStop = False
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'TabSettingsGeneral
        '
        resources.ApplyResources(Me.TabSettingsGeneral, "TabSettingsGeneral")
        Me.TabSettingsGeneral.Controls.Add(Me.GbxGeneral)
        Me.TabSettingsGeneral.Controls.Add(Me.PicGeneral)
        Me.TabSettingsGeneral.Name = "TabSettingsGeneral"
        Me.TabSettingsGeneral.UseVisualStyleBackColor = True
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
        Me.TlpGeneral.Controls.Add(Me.TxtLogoInformation, 1, 9)
        Me.TlpGeneral.Controls.Add(Me.LblLogo, 0, 7)
        Me.TlpGeneral.Controls.Add(Me.TxtAddressbookPhone, 1, 5)
        Me.TlpGeneral.Controls.Add(Me.LblAddressbookPhone, 0, 5)
        Me.TlpGeneral.Controls.Add(Me.TxtAddressbookEmail, 1, 4)
        Me.TlpGeneral.Controls.Add(Me.LblAddressbookEmail, 0, 4)
        Me.TlpGeneral.Controls.Add(Me.TxtAddressbookAdministrator, 1, 3)
        Me.TlpGeneral.Controls.Add(Me.LblAddressbookAdministrator, 0, 3)
        Me.TlpGeneral.Controls.Add(Me.TxtAddressbookDescription, 1, 1)
        Me.TlpGeneral.Controls.Add(Me.LblAddressbookDescription, 0, 1)
        Me.TlpGeneral.Controls.Add(Me.LblAddressbookNameDisp2, 0, 0)
        Me.TlpGeneral.Controls.Add(Me.TxtAddressbookName, 1, 0)
        Me.TlpGeneral.Controls.Add(Me.GbxSep3, 0, 2)
        Me.TlpGeneral.Controls.Add(Me.GbxSep4, 0, 6)
        Me.TlpGeneral.Controls.Add(Me.PicLogo, 1, 8)
        Me.TlpGeneral.Controls.Add(Me.Panel1, 1, 7)
        Me.TlpGeneral.Name = "TlpGeneral"
        '
        'TxtLogoInformation
        '
        resources.ApplyResources(Me.TxtLogoInformation, "TxtLogoInformation")
        Me.TxtLogoInformation.Name = "TxtLogoInformation"
        Me.TxtLogoInformation.ReadOnly = True
        '
        'LblLogo
        '
        resources.ApplyResources(Me.LblLogo, "LblLogo")
        Me.LblLogo.Name = "LblLogo"
        '
        'TxtAddressbookPhone
        '
        resources.ApplyResources(Me.TxtAddressbookPhone, "TxtAddressbookPhone")
        Me.TxtAddressbookPhone.Name = "TxtAddressbookPhone"
        '
        'LblAddressbookPhone
        '
        resources.ApplyResources(Me.LblAddressbookPhone, "LblAddressbookPhone")
        Me.LblAddressbookPhone.Name = "LblAddressbookPhone"
        '
        'TxtAddressbookEmail
        '
        resources.ApplyResources(Me.TxtAddressbookEmail, "TxtAddressbookEmail")
        Me.TxtAddressbookEmail.Name = "TxtAddressbookEmail"
        '
        'LblAddressbookEmail
        '
        resources.ApplyResources(Me.LblAddressbookEmail, "LblAddressbookEmail")
        Me.LblAddressbookEmail.Name = "LblAddressbookEmail"
        '
        'TxtAddressbookAdministrator
        '
        resources.ApplyResources(Me.TxtAddressbookAdministrator, "TxtAddressbookAdministrator")
        Me.TxtAddressbookAdministrator.Name = "TxtAddressbookAdministrator"
        '
        'LblAddressbookAdministrator
        '
        resources.ApplyResources(Me.LblAddressbookAdministrator, "LblAddressbookAdministrator")
        Me.LblAddressbookAdministrator.Name = "LblAddressbookAdministrator"
        '
        'TxtAddressbookDescription
        '
        resources.ApplyResources(Me.TxtAddressbookDescription, "TxtAddressbookDescription")
        Me.TxtAddressbookDescription.Name = "TxtAddressbookDescription"
        '
        'LblAddressbookDescription
        '
        resources.ApplyResources(Me.LblAddressbookDescription, "LblAddressbookDescription")
        Me.LblAddressbookDescription.Name = "LblAddressbookDescription"
        '
        'LblAddressbookNameDisp2
        '
        resources.ApplyResources(Me.LblAddressbookNameDisp2, "LblAddressbookNameDisp2")
        Me.LblAddressbookNameDisp2.Name = "LblAddressbookNameDisp2"
        '
        'TxtAddressbookName
        '
        resources.ApplyResources(Me.TxtAddressbookName, "TxtAddressbookName")
        Me.TxtAddressbookName.Name = "TxtAddressbookName"
        '
        'GbxSep3
        '
        resources.ApplyResources(Me.GbxSep3, "GbxSep3")
        Me.TlpGeneral.SetColumnSpan(Me.GbxSep3, 2)
        Me.GbxSep3.Name = "GbxSep3"
        Me.GbxSep3.TabStop = False
        '
        'GbxSep4
        '
        resources.ApplyResources(Me.GbxSep4, "GbxSep4")
        Me.TlpGeneral.SetColumnSpan(Me.GbxSep4, 2)
        Me.GbxSep4.Name = "GbxSep4"
        Me.GbxSep4.TabStop = False
        '
        'PicLogo
        '
        resources.ApplyResources(Me.PicLogo, "PicLogo")
        Me.PicLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.TabStop = False
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.BtnClearLogo)
        Me.Panel1.Controls.Add(Me.BtnBrowseLogo)
        Me.Panel1.Name = "Panel1"
        '
        'BtnClearLogo
        '
        resources.ApplyResources(Me.BtnClearLogo, "BtnClearLogo")
        Me.BtnClearLogo.Name = "BtnClearLogo"
        Me.BtnClearLogo.UseVisualStyleBackColor = True
        '
        'BtnBrowseLogo
        '
        resources.ApplyResources(Me.BtnBrowseLogo, "BtnBrowseLogo")
        Me.BtnBrowseLogo.Name = "BtnBrowseLogo"
        Me.BtnBrowseLogo.UseVisualStyleBackColor = True
        '
        'PicGeneral
        '
        resources.ApplyResources(Me.PicGeneral, "PicGeneral")
        Me.PicGeneral.Name = "PicGeneral"
        Me.PicGeneral.TabStop = False
        '
        'TabSettingsMaintenance
        '
        resources.ApplyResources(Me.TabSettingsMaintenance, "TabSettingsMaintenance")
        Me.TabSettingsMaintenance.Controls.Add(Me.GbxIntegrity)
        Me.TabSettingsMaintenance.Controls.Add(Me.GbxDefragmentate)
        Me.TabSettingsMaintenance.Controls.Add(Me.PicMaintenance)
        Me.TabSettingsMaintenance.Name = "TabSettingsMaintenance"
        Me.TabSettingsMaintenance.UseVisualStyleBackColor = True
        '
        'GbxIntegrity
        '
        resources.ApplyResources(Me.GbxIntegrity, "GbxIntegrity")
        Me.GbxIntegrity.Controls.Add(Me.LblIntegrity)
        Me.GbxIntegrity.Controls.Add(Me.BtnIntegrity)
        Me.GbxIntegrity.Name = "GbxIntegrity"
        Me.GbxIntegrity.TabStop = False
        '
        'LblIntegrity
        '
        resources.ApplyResources(Me.LblIntegrity, "LblIntegrity")
        Me.LblIntegrity.Name = "LblIntegrity"
        '
        'BtnIntegrity
        '
        resources.ApplyResources(Me.BtnIntegrity, "BtnIntegrity")
        Me.BtnIntegrity.Name = "BtnIntegrity"
        Me.BtnIntegrity.UseVisualStyleBackColor = True
        '
        'GbxDefragmentate
        '
        resources.ApplyResources(Me.GbxDefragmentate, "GbxDefragmentate")
        Me.GbxDefragmentate.Controls.Add(Me.LblDefragmentate)
        Me.GbxDefragmentate.Controls.Add(Me.BtnDefragmentate)
        Me.GbxDefragmentate.Name = "GbxDefragmentate"
        Me.GbxDefragmentate.TabStop = False
        '
        'LblDefragmentate
        '
        resources.ApplyResources(Me.LblDefragmentate, "LblDefragmentate")
        Me.LblDefragmentate.Name = "LblDefragmentate"
        '
        'BtnDefragmentate
        '
        resources.ApplyResources(Me.BtnDefragmentate, "BtnDefragmentate")
        Me.BtnDefragmentate.Name = "BtnDefragmentate"
        Me.BtnDefragmentate.UseVisualStyleBackColor = True
        '
        'PicMaintenance
        '
        resources.ApplyResources(Me.PicMaintenance, "PicMaintenance")
        Me.PicMaintenance.Name = "PicMaintenance"
        Me.PicMaintenance.TabStop = False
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
        resources.ApplyResources(Me.StaSettings, "StaSettings")
        Me.StaSettings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaSettingsSep1, Me.StaSettingsIsDirty})
        Me.StaSettings.Name = "StaSettings"
        Me.StaSettings.SizingGrip = False
        '
        'StaSettingsSep1
        '
        resources.ApplyResources(Me.StaSettingsSep1, "StaSettingsSep1")
        Me.StaSettingsSep1.Name = "StaSettingsSep1"
        Me.StaSettingsSep1.Spring = True
        '
        'StaSettingsIsDirty
        '
        resources.ApplyResources(Me.StaSettingsIsDirty, "StaSettingsIsDirty")
        Me.StaSettingsIsDirty.Name = "StaSettingsIsDirty"
        '
        'FrmAddressbookSettings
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
        Me.Name = "FrmAddressbookSettings"
        Me.TabSettings.ResumeLayout(False)
        Me.TabSettingsInformation.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TlpInformation.ResumeLayout(False)
        Me.TlpInformation.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSettingsGeneral.ResumeLayout(False)
        Me.GbxGeneral.ResumeLayout(False)
        Me.TlpGeneral.ResumeLayout(False)
        Me.TlpGeneral.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PicGeneral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSettingsMaintenance.ResumeLayout(False)
        Me.GbxIntegrity.ResumeLayout(False)
        Me.GbxDefragmentate.ResumeLayout(False)
        CType(Me.PicMaintenance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StaSettings.ResumeLayout(False)
        Me.StaSettings.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabSettings As System.Windows.Forms.TabControl
    Friend WithEvents TabSettingsInformation As System.Windows.Forms.TabPage
    Friend WithEvents TabSettingsGeneral As System.Windows.Forms.TabPage
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents StaSettings As System.Windows.Forms.StatusStrip
    Friend WithEvents StaSettingsSep1 As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents StaSettingsIsDirty As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TlpInformation As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TxtAddressbookFilesize As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtAddressbookPath As System.Windows.Forms.TextBox
    Friend WithEvents LblAddressbookPath As System.Windows.Forms.Label
    Friend WithEvents TxtAddressbookFilename As System.Windows.Forms.TextBox
    Friend WithEvents LblAddressbookFilename As System.Windows.Forms.Label
    Friend WithEvents TxtAddressbookVersion As System.Windows.Forms.TextBox
    Friend WithEvents LblAddressbookVersion As System.Windows.Forms.Label
    Friend WithEvents LblAddressbookDisp As System.Windows.Forms.Label
    Friend WithEvents TxtAddressbookNameReadOnly As System.Windows.Forms.TextBox
    Friend WithEvents GbxSep1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GbxSep2 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtAddressbookIsReadOnly As System.Windows.Forms.TextBox
    Friend WithEvents LblAddressbookIsReadOnly As System.Windows.Forms.Label
    Friend WithEvents BtnInformationDebug As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GbxGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents TlpGeneral As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TxtLogoInformation As System.Windows.Forms.TextBox
    Friend WithEvents LblLogo As System.Windows.Forms.Label
    Friend WithEvents TxtAddressbookPhone As System.Windows.Forms.TextBox
    Friend WithEvents LblAddressbookPhone As System.Windows.Forms.Label
    Friend WithEvents TxtAddressbookEmail As System.Windows.Forms.TextBox
    Friend WithEvents LblAddressbookEmail As System.Windows.Forms.Label
    Friend WithEvents TxtAddressbookAdministrator As System.Windows.Forms.TextBox
    Friend WithEvents LblAddressbookAdministrator As System.Windows.Forms.Label
    Friend WithEvents TxtAddressbookDescription As System.Windows.Forms.TextBox
    Friend WithEvents LblAddressbookDescription As System.Windows.Forms.Label
    Friend WithEvents LblAddressbookNameDisp2 As System.Windows.Forms.Label
    Friend WithEvents TxtAddressbookName As System.Windows.Forms.TextBox
    Friend WithEvents GbxSep3 As System.Windows.Forms.GroupBox
    Friend WithEvents GbxSep4 As System.Windows.Forms.GroupBox
    Friend WithEvents PicGeneral As System.Windows.Forms.PictureBox
    Friend WithEvents BtnBrowseLogo As System.Windows.Forms.Button
    Friend WithEvents PicLogo As PictureBoxAutoSize
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnClearLogo As System.Windows.Forms.Button
    Friend WithEvents TabSettingsMaintenance As System.Windows.Forms.TabPage
    Friend WithEvents PicMaintenance As System.Windows.Forms.PictureBox
    Friend WithEvents GbxDefragmentate As System.Windows.Forms.GroupBox
    Friend WithEvents LblDefragmentate As System.Windows.Forms.Label
    Friend WithEvents BtnDefragmentate As System.Windows.Forms.Button
    Friend WithEvents GbxIntegrity As System.Windows.Forms.GroupBox
    Friend WithEvents LblIntegrity As System.Windows.Forms.Label
    Friend WithEvents BtnIntegrity As System.Windows.Forms.Button
End Class
End Namespace
