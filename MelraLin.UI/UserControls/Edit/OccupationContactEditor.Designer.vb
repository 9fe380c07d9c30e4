Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OccupationContactEditor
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OccupationContactEditor))
        Me.GbxContact = New System.Windows.Forms.GroupBox
        Me.TlpLayout = New System.Windows.Forms.TableLayoutPanel
        Me.LblPhone = New System.Windows.Forms.Label
        Me.LblMobilePhone = New System.Windows.Forms.Label
        Me.TxtPhone = New System.Windows.Forms.TextBox
        Me.TxtMobilePhone = New System.Windows.Forms.TextBox
        Me.LblEmail = New System.Windows.Forms.Label
        Me.TxtEmail = New System.Windows.Forms.TextBox
        Me.BtnEmailNew = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnEmailBrowse = New MelraLin.UI.Components.Controls.Buttons.EmailButton
        Me.BtnEmailRemove = New System.Windows.Forms.Button
        Me.PicImage = New System.Windows.Forms.PictureBox
        Me.TotTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.GbxContact.SuspendLayout()
        Me.TlpLayout.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbxContact
        '
        resources.ApplyResources(Me.GbxContact, "GbxContact")
        Me.GbxContact.Controls.Add(Me.TlpLayout)
        Me.GbxContact.Controls.Add(Me.PicImage)
        Me.GbxContact.Name = "GbxContact"
        Me.GbxContact.TabStop = False
        Me.TotTips.SetToolTip(Me.GbxContact, resources.GetString("GbxContact.ToolTip"))
        '
        'TlpLayout
        '
        resources.ApplyResources(Me.TlpLayout, "TlpLayout")
        Me.TlpLayout.Controls.Add(Me.LblPhone, 0, 0)
        Me.TlpLayout.Controls.Add(Me.LblMobilePhone, 0, 1)
        Me.TlpLayout.Controls.Add(Me.TxtPhone, 1, 0)
        Me.TlpLayout.Controls.Add(Me.TxtMobilePhone, 1, 1)
        Me.TlpLayout.Controls.Add(Me.LblEmail, 0, 3)
        Me.TlpLayout.Controls.Add(Me.TxtEmail, 1, 3)
        Me.TlpLayout.Controls.Add(Me.BtnEmailNew, 2, 3)
        Me.TlpLayout.Controls.Add(Me.GroupBox1, 0, 2)
        Me.TlpLayout.Controls.Add(Me.BtnEmailBrowse, 3, 3)
        Me.TlpLayout.Controls.Add(Me.BtnEmailRemove, 4, 3)
        Me.TlpLayout.Name = "TlpLayout"
        Me.TotTips.SetToolTip(Me.TlpLayout, resources.GetString("TlpLayout.ToolTip"))
        '
        'LblPhone
        '
        resources.ApplyResources(Me.LblPhone, "LblPhone")
        Me.LblPhone.Name = "LblPhone"
        Me.TotTips.SetToolTip(Me.LblPhone, resources.GetString("LblPhone.ToolTip"))
        '
        'LblMobilePhone
        '
        resources.ApplyResources(Me.LblMobilePhone, "LblMobilePhone")
        Me.LblMobilePhone.Name = "LblMobilePhone"
        Me.TotTips.SetToolTip(Me.LblMobilePhone, resources.GetString("LblMobilePhone.ToolTip"))
        '
        'TxtPhone
        '
        resources.ApplyResources(Me.TxtPhone, "TxtPhone")
        Me.TxtPhone.Name = "TxtPhone"
        Me.TotTips.SetToolTip(Me.TxtPhone, resources.GetString("TxtPhone.ToolTip"))
        '
        'TxtMobilePhone
        '
        resources.ApplyResources(Me.TxtMobilePhone, "TxtMobilePhone")
        Me.TxtMobilePhone.Name = "TxtMobilePhone"
        Me.TotTips.SetToolTip(Me.TxtMobilePhone, resources.GetString("TxtMobilePhone.ToolTip"))
        '
        'LblEmail
        '
        resources.ApplyResources(Me.LblEmail, "LblEmail")
        Me.LblEmail.Name = "LblEmail"
        Me.TotTips.SetToolTip(Me.LblEmail, resources.GetString("LblEmail.ToolTip"))
        '
        'TxtEmail
        '
        resources.ApplyResources(Me.TxtEmail, "TxtEmail")
        Me.TxtEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.ReadOnly = True
        Me.TotTips.SetToolTip(Me.TxtEmail, resources.GetString("TxtEmail.ToolTip"))
        '
        'BtnEmailNew
        '
        resources.ApplyResources(Me.BtnEmailNew, "BtnEmailNew")
        Me.BtnEmailNew.Name = "BtnEmailNew"
        Me.TotTips.SetToolTip(Me.BtnEmailNew, resources.GetString("BtnEmailNew.ToolTip"))
        Me.BtnEmailNew.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.TlpLayout.SetColumnSpan(Me.GroupBox1, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        Me.TotTips.SetToolTip(Me.GroupBox1, resources.GetString("GroupBox1.ToolTip"))
        '
        'BtnEmailBrowse
        '
        resources.ApplyResources(Me.BtnEmailBrowse, "BtnEmailBrowse")
        Me.BtnEmailBrowse.Name = "BtnEmailBrowse"
        Me.TotTips.SetToolTip(Me.BtnEmailBrowse, resources.GetString("BtnEmailBrowse.ToolTip"))
        Me.BtnEmailBrowse.UseVisualStyleBackColor = True
        '
        'BtnEmailRemove
        '
        resources.ApplyResources(Me.BtnEmailRemove, "BtnEmailRemove")
        Me.BtnEmailRemove.Name = "BtnEmailRemove"
        Me.TotTips.SetToolTip(Me.BtnEmailRemove, resources.GetString("BtnEmailRemove.ToolTip"))
        Me.BtnEmailRemove.UseVisualStyleBackColor = True
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        Me.TotTips.SetToolTip(Me.PicImage, resources.GetString("PicImage.ToolTip"))
        '
        'OccupationContactEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxContact)
        Me.Name = "OccupationContactEditor"
        Me.TotTips.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.GbxContact.ResumeLayout(False)
        Me.TlpLayout.ResumeLayout(False)
        Me.TlpLayout.PerformLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxContact As System.Windows.Forms.GroupBox
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents TlpLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents LblMobilePhone As System.Windows.Forms.Label
    Friend WithEvents TxtPhone As System.Windows.Forms.TextBox
    Friend WithEvents TxtMobilePhone As System.Windows.Forms.TextBox
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents BtnEmailNew As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnEmailBrowse As MelraLin.UI.Components.Controls.Buttons.EmailButton
    Friend WithEvents TotTips As System.Windows.Forms.ToolTip
    Friend WithEvents BtnEmailRemove As System.Windows.Forms.Button

End Class
End Namespace
