Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeeGeneralEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmployeeGeneralEditor))
        Me.GbxGeneral = New System.Windows.Forms.GroupBox()
        Me.TlpEmail = New System.Windows.Forms.TableLayoutPanel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.TxtTitle = New System.Windows.Forms.TextBox()
        Me.LblDepartment = New System.Windows.Forms.Label()
        Me.TxtDepartment = New System.Windows.Forms.TextBox()
        Me.LblDisctription = New System.Windows.Forms.Label()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.GbxContact = New System.Windows.Forms.GroupBox()
        Me.BtnContactBrowse = New MelraLin.UI.Components.Controls.Buttons.ContactButton()
        Me.BtnContactNew = New System.Windows.Forms.Button()
        Me.TxtContactName = New System.Windows.Forms.TextBox()
        Me.PicContact = New System.Windows.Forms.PictureBox()
        Me.TotTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.GbxGeneral.SuspendLayout()
        Me.TlpEmail.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxContact.SuspendLayout()
        CType(Me.PicContact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbxGeneral
        '
        resources.ApplyResources(Me.GbxGeneral, "GbxGeneral")
        Me.GbxGeneral.Controls.Add(Me.TlpEmail)
        Me.GbxGeneral.Controls.Add(Me.PicImage)
        Me.GbxGeneral.Name = "GbxGeneral"
        Me.GbxGeneral.TabStop = False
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
        '
        'LblTitle
        '
        resources.ApplyResources(Me.LblTitle, "LblTitle")
        Me.LblTitle.Name = "LblTitle"
        '
        'TxtTitle
        '
        Me.TlpEmail.SetColumnSpan(Me.TxtTitle, 2)
        resources.ApplyResources(Me.TxtTitle, "TxtTitle")
        Me.TxtTitle.Name = "TxtTitle"
        '
        'LblDepartment
        '
        resources.ApplyResources(Me.LblDepartment, "LblDepartment")
        Me.LblDepartment.Name = "LblDepartment"
        '
        'TxtDepartment
        '
        resources.ApplyResources(Me.TxtDepartment, "TxtDepartment")
        Me.TxtDepartment.Name = "TxtDepartment"
        '
        'LblDisctription
        '
        resources.ApplyResources(Me.LblDisctription, "LblDisctription")
        Me.LblDisctription.Name = "LblDisctription"
        '
        'TxtDescription
        '
        Me.TlpEmail.SetColumnSpan(Me.TxtDescription, 2)
        resources.ApplyResources(Me.TxtDescription, "TxtDescription")
        Me.TxtDescription.Name = "TxtDescription"
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'GbxContact
        '
        Me.GbxContact.Controls.Add(Me.BtnContactBrowse)
        Me.GbxContact.Controls.Add(Me.BtnContactNew)
        Me.GbxContact.Controls.Add(Me.TxtContactName)
        Me.GbxContact.Controls.Add(Me.PicContact)
        resources.ApplyResources(Me.GbxContact, "GbxContact")
        Me.GbxContact.Name = "GbxContact"
        Me.GbxContact.TabStop = False
        '
        'BtnContactBrowse
        '
        resources.ApplyResources(Me.BtnContactBrowse, "BtnContactBrowse")
        Me.BtnContactBrowse.Name = "BtnContactBrowse"
        Me.TotTips.SetToolTip(Me.BtnContactBrowse, resources.GetString("BtnContactBrowse.ToolTip"))
        Me.BtnContactBrowse.UseVisualStyleBackColor = True
        '
        'BtnContactNew
        '
        resources.ApplyResources(Me.BtnContactNew, "BtnContactNew")
        Me.BtnContactNew.Name = "BtnContactNew"
        Me.TotTips.SetToolTip(Me.BtnContactNew, resources.GetString("BtnContactNew.ToolTip"))
        Me.BtnContactNew.UseVisualStyleBackColor = True
        '
        'TxtContactName
        '
        Me.TxtContactName.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TxtContactName, "TxtContactName")
        Me.TxtContactName.Name = "TxtContactName"
        Me.TxtContactName.ReadOnly = True
        '
        'PicContact
        '
        resources.ApplyResources(Me.PicContact, "PicContact")
        Me.PicContact.Name = "PicContact"
        Me.PicContact.TabStop = False
        '
        'EmployeeGeneralEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxContact)
        Me.Controls.Add(Me.GbxGeneral)
        Me.Name = "EmployeeGeneralEditor"
        Me.GbxGeneral.ResumeLayout(False)
        Me.TlpEmail.ResumeLayout(False)
        Me.TlpEmail.PerformLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxContact.ResumeLayout(False)
        Me.GbxContact.PerformLayout()
        CType(Me.PicContact, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents GbxContact As System.Windows.Forms.GroupBox
    Friend WithEvents BtnContactNew As System.Windows.Forms.Button
    Friend WithEvents TxtContactName As System.Windows.Forms.TextBox
    Friend WithEvents PicContact As System.Windows.Forms.PictureBox
    Friend WithEvents BtnContactBrowse As MelraLin.UI.Components.Controls.Buttons.ContactButton
    Friend WithEvents TotTips As System.Windows.Forms.ToolTip
End Class
End Namespace
