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
        Me.PicPicture = New System.Windows.Forms.PictureBox
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnPrev = New System.Windows.Forms.Button
        Me.BtnNext = New System.Windows.Forms.Button
        Me.GbxSep1 = New System.Windows.Forms.GroupBox
        Me.WizPage = New MelraLin.UI.Components.WizardPages
        Me.WizPage1 = New System.Windows.Forms.TabPage
        Me.LbPan1Welcome2 = New System.Windows.Forms.Label
        Me.LblPan1Welcome = New System.Windows.Forms.Label
        Me.WizPage2 = New System.Windows.Forms.TabPage
        Me.GbxPan1Sep1 = New System.Windows.Forms.GroupBox
        Me.BtnBrowsePath = New System.Windows.Forms.Button
        Me.TxtBackupLocation = New System.Windows.Forms.TextBox
        Me.LblPan2Location = New System.Windows.Forms.Label
        Me.WizPage3 = New System.Windows.Forms.TabPage
        Me.TxtSummary = New System.Windows.Forms.TextBox
        CType(Me.PicPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizPage.SuspendLayout()
        Me.WizPage1.SuspendLayout()
        Me.WizPage2.SuspendLayout()
        Me.WizPage3.SuspendLayout()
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
        Me.WizPage.Controls.Add(Me.WizPage3)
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
        Me.WizPage2.Controls.Add(Me.GbxPan1Sep1)
        Me.WizPage2.Controls.Add(Me.BtnBrowsePath)
        Me.WizPage2.Controls.Add(Me.TxtBackupLocation)
        Me.WizPage2.Controls.Add(Me.LblPan2Location)
        Me.WizPage2.Name = "WizPage2"
        Me.WizPage2.UseVisualStyleBackColor = True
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
        'TxtBackupLocation
        '
        resources.ApplyResources(Me.TxtBackupLocation, "TxtBackupLocation")
        Me.TxtBackupLocation.Name = "TxtBackupLocation"
        Me.TxtBackupLocation.ReadOnly = True
        '
        'LblPan2Location
        '
        resources.ApplyResources(Me.LblPan2Location, "LblPan2Location")
        Me.LblPan2Location.Name = "LblPan2Location"
        '
        'WizPage3
        '
        resources.ApplyResources(Me.WizPage3, "WizPage3")
        Me.WizPage3.Controls.Add(Me.TxtSummary)
        Me.WizPage3.Name = "WizPage3"
        Me.WizPage3.UseVisualStyleBackColor = True
        '
        'TxtSummary
        '
        resources.ApplyResources(Me.TxtSummary, "TxtSummary")
        Me.TxtSummary.Name = "TxtSummary"
        Me.TxtSummary.ReadOnly = True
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
        Me.WizPage3.ResumeLayout(False)
        Me.WizPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PicPicture As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnPrev As System.Windows.Forms.Button
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents GbxSep1 As System.Windows.Forms.GroupBox
    Friend WithEvents WizPage As UI.Components.WizardPages
    Friend WithEvents WizPage1 As System.Windows.Forms.TabPage
    Friend WithEvents WizPage2 As System.Windows.Forms.TabPage
    Friend WithEvents LblPan1Welcome As System.Windows.Forms.Label
    Friend WithEvents LbPan1Welcome2 As System.Windows.Forms.Label
    Friend WithEvents GbxPan1Sep1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBrowsePath As System.Windows.Forms.Button
    Friend WithEvents TxtBackupLocation As System.Windows.Forms.TextBox
    Friend WithEvents LblPan2Location As System.Windows.Forms.Label
    Friend WithEvents WizPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TxtSummary As System.Windows.Forms.TextBox
End Class
