Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JobGeneralEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JobGeneralEditor))
        Me.GbxGeneral = New System.Windows.Forms.GroupBox()
        Me.TlpEmail = New System.Windows.Forms.TableLayoutPanel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.TxtTitle = New System.Windows.Forms.TextBox()
        Me.LblDepartment = New System.Windows.Forms.Label()
        Me.TxtDepartment = New System.Windows.Forms.TextBox()
        Me.LblDisctription = New System.Windows.Forms.Label()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.GbxCompany = New System.Windows.Forms.GroupBox()
        Me.BtnCompanyBrowse = New MelraLin.UI.Components.Controls.Buttons.CompanyButton()
        Me.BtnCompanyNew = New System.Windows.Forms.Button()
        Me.TxtCompanyName = New System.Windows.Forms.TextBox()
        Me.PicCompany = New System.Windows.Forms.PictureBox()
        Me.TotTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.GbxGeneral.SuspendLayout()
        Me.TlpEmail.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxCompany.SuspendLayout()
        CType(Me.PicCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbxGeneral
        '
        resources.ApplyResources(Me.GbxGeneral, "GbxGeneral")
        Me.GbxGeneral.Controls.Add(Me.TlpEmail)
        Me.GbxGeneral.Controls.Add(Me.PicImage)
        Me.GbxGeneral.Name = "GbxGeneral"
        Me.GbxGeneral.TabStop = False
        Me.TotTips.SetToolTip(Me.GbxGeneral, resources.GetString("GbxGeneral.ToolTip"))
        '
        'TlpEmail
        '
        resources.ApplyResources(Me.TlpEmail, "TlpEmail")
        Me.TlpEmail.Controls.Add(Me.LblTitle, 0, 0)
        Me.TlpEmail.Controls.Add(Me.TxtTitle, 1, 0)
        Me.TlpEmail.Controls.Add(Me.LblDepartment, 0, 1)
        Me.TlpEmail.Controls.Add(Me.TxtDepartment, 1, 1)
        Me.TlpEmail.Controls.Add(Me.LblDisctription, 0, 2)
        Me.TlpEmail.Controls.Add(Me.TxtDescription, 1, 2)
        Me.TlpEmail.Name = "TlpEmail"
        Me.TotTips.SetToolTip(Me.TlpEmail, resources.GetString("TlpEmail.ToolTip"))
        '
        'LblTitle
        '
        resources.ApplyResources(Me.LblTitle, "LblTitle")
        Me.LblTitle.Name = "LblTitle"
        Me.TotTips.SetToolTip(Me.LblTitle, resources.GetString("LblTitle.ToolTip"))
        '
        'TxtTitle
        '
        resources.ApplyResources(Me.TxtTitle, "TxtTitle")
        Me.TlpEmail.SetColumnSpan(Me.TxtTitle, 2)
        Me.TxtTitle.Name = "TxtTitle"
        Me.TotTips.SetToolTip(Me.TxtTitle, resources.GetString("TxtTitle.ToolTip"))
        '
        'LblDepartment
        '
        resources.ApplyResources(Me.LblDepartment, "LblDepartment")
        Me.LblDepartment.Name = "LblDepartment"
        Me.TotTips.SetToolTip(Me.LblDepartment, resources.GetString("LblDepartment.ToolTip"))
        '
        'TxtDepartment
        '
        resources.ApplyResources(Me.TxtDepartment, "TxtDepartment")
        Me.TxtDepartment.Name = "TxtDepartment"
        Me.TotTips.SetToolTip(Me.TxtDepartment, resources.GetString("TxtDepartment.ToolTip"))
        '
        'LblDisctription
        '
        resources.ApplyResources(Me.LblDisctription, "LblDisctription")
        Me.LblDisctription.Name = "LblDisctription"
        Me.TotTips.SetToolTip(Me.LblDisctription, resources.GetString("LblDisctription.ToolTip"))
        '
        'TxtDescription
        '
        resources.ApplyResources(Me.TxtDescription, "TxtDescription")
        Me.TlpEmail.SetColumnSpan(Me.TxtDescription, 2)
        Me.TxtDescription.Name = "TxtDescription"
        Me.TotTips.SetToolTip(Me.TxtDescription, resources.GetString("TxtDescription.ToolTip"))
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        Me.TotTips.SetToolTip(Me.PicImage, resources.GetString("PicImage.ToolTip"))
        '
        'GbxCompany
        '
        resources.ApplyResources(Me.GbxCompany, "GbxCompany")
        Me.GbxCompany.Controls.Add(Me.BtnCompanyBrowse)
        Me.GbxCompany.Controls.Add(Me.BtnCompanyNew)
        Me.GbxCompany.Controls.Add(Me.TxtCompanyName)
        Me.GbxCompany.Controls.Add(Me.PicCompany)
        Me.GbxCompany.Name = "GbxCompany"
        Me.GbxCompany.TabStop = False
        Me.TotTips.SetToolTip(Me.GbxCompany, resources.GetString("GbxCompany.ToolTip"))
        '
        'BtnCompanyBrowse
        '
        resources.ApplyResources(Me.BtnCompanyBrowse, "BtnCompanyBrowse")
        Me.BtnCompanyBrowse.Name = "BtnCompanyBrowse"
        Me.TotTips.SetToolTip(Me.BtnCompanyBrowse, resources.GetString("BtnCompanyBrowse.ToolTip"))
        Me.BtnCompanyBrowse.UseVisualStyleBackColor = True
        '
        'BtnCompanyNew
        '
        resources.ApplyResources(Me.BtnCompanyNew, "BtnCompanyNew")
        Me.BtnCompanyNew.Name = "BtnCompanyNew"
        Me.TotTips.SetToolTip(Me.BtnCompanyNew, resources.GetString("BtnCompanyNew.ToolTip"))
        Me.BtnCompanyNew.UseVisualStyleBackColor = True
        '
        'TxtCompanyName
        '
        resources.ApplyResources(Me.TxtCompanyName, "TxtCompanyName")
        Me.TxtCompanyName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TxtCompanyName.Name = "TxtCompanyName"
        Me.TxtCompanyName.ReadOnly = True
        Me.TotTips.SetToolTip(Me.TxtCompanyName, resources.GetString("TxtCompanyName.ToolTip"))
        '
        'PicCompany
        '
        resources.ApplyResources(Me.PicCompany, "PicCompany")
        Me.PicCompany.Name = "PicCompany"
        Me.PicCompany.TabStop = False
        Me.TotTips.SetToolTip(Me.PicCompany, resources.GetString("PicCompany.ToolTip"))
        '
        'JobGeneralEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxCompany)
        Me.Controls.Add(Me.GbxGeneral)
        Me.Name = "JobGeneralEditor"
        Me.TotTips.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.GbxGeneral.ResumeLayout(False)
        Me.TlpEmail.ResumeLayout(False)
        Me.TlpEmail.PerformLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxCompany.ResumeLayout(False)
        Me.GbxCompany.PerformLayout()
        CType(Me.PicCompany, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents TlpEmail As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents TxtTitle As System.Windows.Forms.TextBox
    Friend WithEvents LblDepartment As System.Windows.Forms.Label
    Friend WithEvents TxtDepartment As System.Windows.Forms.TextBox
    Friend WithEvents LblDisctription As System.Windows.Forms.Label
    Friend WithEvents TxtDescription As System.Windows.Forms.TextBox
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents GbxCompany As System.Windows.Forms.GroupBox
    Friend WithEvents PicCompany As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCompanyNew As System.Windows.Forms.Button
    Friend WithEvents TxtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents BtnCompanyBrowse As MelraLin.UI.Components.Controls.Buttons.CompanyButton
    Friend WithEvents TotTips As System.Windows.Forms.ToolTip

End Class
End Namespace
