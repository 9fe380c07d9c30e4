Namespace Forms.Wizards
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWizardFirstStart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWizardFirstStart))
        Me.PicPicture = New System.Windows.Forms.PictureBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnPrev = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.GbxSep1 = New System.Windows.Forms.GroupBox()
        Me.WizPage = New MelraLin.UI.Components.WizardPages()
        Me.WizPage1 = New System.Windows.Forms.TabPage()
        Me.LbPan1Welcome2 = New System.Windows.Forms.Label()
        Me.LblPan1Welcome = New System.Windows.Forms.Label()
        Me.WizPage2 = New System.Windows.Forms.TabPage()
        Me.TxtDatabaseName = New System.Windows.Forms.TextBox()
        Me.LblDatabaseName = New System.Windows.Forms.Label()
        Me.GbxPan1Sep1 = New System.Windows.Forms.GroupBox()
        Me.BtnBrowsePath = New System.Windows.Forms.Button()
        Me.TxtPanLocation = New System.Windows.Forms.TextBox()
        Me.LblPan2Location = New System.Windows.Forms.Label()
        Me.WizPage5 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TlpGeneral = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtAddressbookPhone = New System.Windows.Forms.TextBox()
        Me.LblAddressbookPhone = New System.Windows.Forms.Label()
        Me.TxtAddressbookEmail = New System.Windows.Forms.TextBox()
        Me.LblAddressbookEmail = New System.Windows.Forms.Label()
        Me.TxtAddressbookAdministrator = New System.Windows.Forms.TextBox()
        Me.LblAddressbookAdministrator = New System.Windows.Forms.Label()
        Me.WizPage3 = New System.Windows.Forms.TabPage()
        Me.ChkUpdateOnStart = New System.Windows.Forms.CheckBox()
        Me.LblPan4Description = New System.Windows.Forms.Label()
        Me.WizPage4 = New System.Windows.Forms.TabPage()
        Me.ChkAddShortcut = New System.Windows.Forms.CheckBox()
        Me.GbxPan5Sep1 = New System.Windows.Forms.GroupBox()
        Me.LnkVisitWebsite = New System.Windows.Forms.LinkLabel()
        Me.LblPan5Description = New System.Windows.Forms.Label()
        CType(Me.PicPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizPage.SuspendLayout()
        Me.WizPage1.SuspendLayout()
        Me.WizPage2.SuspendLayout()
        Me.WizPage5.SuspendLayout()
        Me.TlpGeneral.SuspendLayout()
        Me.WizPage3.SuspendLayout()
        Me.WizPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicPicture
        '
        resources.ApplyResources(Me.PicPicture, "PicPicture")
        Me.PicPicture.Name = "PicPicture"
        Me.PicPicture.TabStop = False
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnPrev
        '
        resources.ApplyResources(Me.BtnPrev, "BtnPrev")
        Me.BtnPrev.Name = "BtnPrev"
        Me.BtnPrev.UseVisualStyleBackColor = True
        '
        'BtnNext
        '
        resources.ApplyResources(Me.BtnNext, "BtnNext")
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.UseVisualStyleBackColor = True
        '
        'GbxSep1
        '
        resources.ApplyResources(Me.GbxSep1, "GbxSep1")
        Me.GbxSep1.Name = "GbxSep1"
        Me.GbxSep1.TabStop = False
        '
        'WizPage
        '
        resources.ApplyResources(Me.WizPage, "WizPage")
        Me.WizPage.Controls.Add(Me.WizPage1)
        Me.WizPage.Controls.Add(Me.WizPage2)
        Me.WizPage.Controls.Add(Me.WizPage5)
        Me.WizPage.Controls.Add(Me.WizPage3)
        Me.WizPage.Controls.Add(Me.WizPage4)
        Me.WizPage.Name = "WizPage"
        Me.WizPage.SelectedIndex = 0
        '
        'WizPage1
        '
        resources.ApplyResources(Me.WizPage1, "WizPage1")
        Me.WizPage1.BackColor = System.Drawing.SystemColors.Control
        Me.WizPage1.Controls.Add(Me.LbPan1Welcome2)
        Me.WizPage1.Controls.Add(Me.LblPan1Welcome)
        Me.WizPage1.Name = "WizPage1"
        '
        'LbPan1Welcome2
        '
        resources.ApplyResources(Me.LbPan1Welcome2, "LbPan1Welcome2")
        Me.LbPan1Welcome2.Name = "LbPan1Welcome2"
        '
        'LblPan1Welcome
        '
        resources.ApplyResources(Me.LblPan1Welcome, "LblPan1Welcome")
        Me.LblPan1Welcome.Name = "LblPan1Welcome"
        '
        'WizPage2
        '
        resources.ApplyResources(Me.WizPage2, "WizPage2")
        Me.WizPage2.Controls.Add(Me.TxtDatabaseName)
        Me.WizPage2.Controls.Add(Me.LblDatabaseName)
        Me.WizPage2.Controls.Add(Me.GbxPan1Sep1)
        Me.WizPage2.Controls.Add(Me.BtnBrowsePath)
        Me.WizPage2.Controls.Add(Me.TxtPanLocation)
        Me.WizPage2.Controls.Add(Me.LblPan2Location)
        Me.WizPage2.Name = "WizPage2"
        Me.WizPage2.UseVisualStyleBackColor = True
        '
        'TxtDatabaseName
        '
        resources.ApplyResources(Me.TxtDatabaseName, "TxtDatabaseName")
        Me.TxtDatabaseName.Name = "TxtDatabaseName"
        '
        'LblDatabaseName
        '
        resources.ApplyResources(Me.LblDatabaseName, "LblDatabaseName")
        Me.LblDatabaseName.Name = "LblDatabaseName"
        '
        'GbxPan1Sep1
        '
        resources.ApplyResources(Me.GbxPan1Sep1, "GbxPan1Sep1")
        Me.GbxPan1Sep1.Name = "GbxPan1Sep1"
        Me.GbxPan1Sep1.TabStop = False
        '
        'BtnBrowsePath
        '
        resources.ApplyResources(Me.BtnBrowsePath, "BtnBrowsePath")
        Me.BtnBrowsePath.Name = "BtnBrowsePath"
        Me.BtnBrowsePath.UseVisualStyleBackColor = True
        '
        'TxtPanLocation
        '
        resources.ApplyResources(Me.TxtPanLocation, "TxtPanLocation")
        Me.TxtPanLocation.Name = "TxtPanLocation"
        Me.TxtPanLocation.ReadOnly = True
        '
        'LblPan2Location
        '
        resources.ApplyResources(Me.LblPan2Location, "LblPan2Location")
        Me.LblPan2Location.Name = "LblPan2Location"
        '
        'WizPage5
        '
        resources.ApplyResources(Me.WizPage5, "WizPage5")
        Me.WizPage5.Controls.Add(Me.Label1)
        Me.WizPage5.Controls.Add(Me.TlpGeneral)
        Me.WizPage5.Name = "WizPage5"
        Me.WizPage5.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TlpGeneral
        '
        resources.ApplyResources(Me.TlpGeneral, "TlpGeneral")
        Me.TlpGeneral.Controls.Add(Me.TxtAddressbookPhone, 1, 2)
        Me.TlpGeneral.Controls.Add(Me.LblAddressbookPhone, 0, 2)
        Me.TlpGeneral.Controls.Add(Me.TxtAddressbookEmail, 1, 1)
        Me.TlpGeneral.Controls.Add(Me.LblAddressbookEmail, 0, 1)
        Me.TlpGeneral.Controls.Add(Me.TxtAddressbookAdministrator, 1, 0)
        Me.TlpGeneral.Controls.Add(Me.LblAddressbookAdministrator, 0, 0)
        Me.TlpGeneral.Name = "TlpGeneral"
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
        'WizPage3
        '
        resources.ApplyResources(Me.WizPage3, "WizPage3")
        Me.WizPage3.Controls.Add(Me.ChkUpdateOnStart)
        Me.WizPage3.Controls.Add(Me.LblPan4Description)
        Me.WizPage3.Name = "WizPage3"
        Me.WizPage3.UseVisualStyleBackColor = True
        '
        'ChkUpdateOnStart
        '
        resources.ApplyResources(Me.ChkUpdateOnStart, "ChkUpdateOnStart")
        Me.ChkUpdateOnStart.Checked = True
        Me.ChkUpdateOnStart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkUpdateOnStart.Name = "ChkUpdateOnStart"
        Me.ChkUpdateOnStart.UseVisualStyleBackColor = True
        '
        'LblPan4Description
        '
        resources.ApplyResources(Me.LblPan4Description, "LblPan4Description")
        Me.LblPan4Description.Name = "LblPan4Description"
        '
        'WizPage4
        '
        resources.ApplyResources(Me.WizPage4, "WizPage4")
        Me.WizPage4.Controls.Add(Me.ChkAddShortcut)
        Me.WizPage4.Controls.Add(Me.GbxPan5Sep1)
        Me.WizPage4.Controls.Add(Me.LnkVisitWebsite)
        Me.WizPage4.Controls.Add(Me.LblPan5Description)
        Me.WizPage4.Name = "WizPage4"
        Me.WizPage4.UseVisualStyleBackColor = True
        '
        'ChkAddShortcut
        '
        resources.ApplyResources(Me.ChkAddShortcut, "ChkAddShortcut")
        Me.ChkAddShortcut.Checked = True
        Me.ChkAddShortcut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAddShortcut.Name = "ChkAddShortcut"
        Me.ChkAddShortcut.UseVisualStyleBackColor = True
        '
        'GbxPan5Sep1
        '
        resources.ApplyResources(Me.GbxPan5Sep1, "GbxPan5Sep1")
        Me.GbxPan5Sep1.Name = "GbxPan5Sep1"
        Me.GbxPan5Sep1.TabStop = False
        '
        'LnkVisitWebsite
        '
        resources.ApplyResources(Me.LnkVisitWebsite, "LnkVisitWebsite")
        Me.LnkVisitWebsite.Name = "LnkVisitWebsite"
        Me.LnkVisitWebsite.TabStop = True
        '
        'LblPan5Description
        '
        resources.ApplyResources(Me.LblPan5Description, "LblPan5Description")
        Me.LblPan5Description.Name = "LblPan5Description"
        '
        'FrmWizardFirstStart
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.WizPage)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnPrev)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.PicPicture)
        Me.Controls.Add(Me.GbxSep1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmWizardFirstStart"
        CType(Me.PicPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizPage.ResumeLayout(False)
        Me.WizPage1.ResumeLayout(False)
        Me.WizPage2.ResumeLayout(False)
        Me.WizPage2.PerformLayout()
        Me.WizPage5.ResumeLayout(False)
        Me.TlpGeneral.ResumeLayout(False)
        Me.TlpGeneral.PerformLayout()
        Me.WizPage3.ResumeLayout(False)
        Me.WizPage3.PerformLayout()
        Me.WizPage4.ResumeLayout(False)
        Me.WizPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PicPicture As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnPrev As System.Windows.Forms.Button
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents GbxSep1 As System.Windows.Forms.GroupBox
    Friend WithEvents WizPage As MelraLin.UI.Components.WizardPages
    Friend WithEvents WizPage1 As System.Windows.Forms.TabPage
    Friend WithEvents WizPage2 As System.Windows.Forms.TabPage
    Friend WithEvents LblPan1Welcome As System.Windows.Forms.Label
    Friend WithEvents LbPan1Welcome2 As System.Windows.Forms.Label
    Friend WithEvents TxtDatabaseName As System.Windows.Forms.TextBox
    Friend WithEvents LblDatabaseName As System.Windows.Forms.Label
    Friend WithEvents GbxPan1Sep1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBrowsePath As System.Windows.Forms.Button
    Friend WithEvents TxtPanLocation As System.Windows.Forms.TextBox
    Friend WithEvents LblPan2Location As System.Windows.Forms.Label
    Friend WithEvents WizPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ChkUpdateOnStart As System.Windows.Forms.CheckBox
    Friend WithEvents LblPan4Description As System.Windows.Forms.Label
    Friend WithEvents WizPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ChkAddShortcut As System.Windows.Forms.CheckBox
    Friend WithEvents GbxPan5Sep1 As System.Windows.Forms.GroupBox
    Friend WithEvents LnkVisitWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents LblPan5Description As System.Windows.Forms.Label
    Friend WithEvents WizPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TlpGeneral As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TxtAddressbookPhone As System.Windows.Forms.TextBox
    Friend WithEvents LblAddressbookPhone As System.Windows.Forms.Label
    Friend WithEvents TxtAddressbookEmail As System.Windows.Forms.TextBox
    Friend WithEvents LblAddressbookEmail As System.Windows.Forms.Label
    Friend WithEvents TxtAddressbookAdministrator As System.Windows.Forms.TextBox
    Friend WithEvents LblAddressbookAdministrator As System.Windows.Forms.Label
End Class
End Namespace
