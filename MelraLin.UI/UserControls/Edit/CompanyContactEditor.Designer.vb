Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompanyContactEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CompanyContactEditor))
        Me.GbxContact = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.LblPhone = New System.Windows.Forms.Label
        Me.TxtPhone = New System.Windows.Forms.TextBox
        Me.LblFax = New System.Windows.Forms.Label
        Me.LblWebsite = New System.Windows.Forms.Label
        Me.TxtFax = New System.Windows.Forms.TextBox
        Me.TxtWebsite = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GbxEmails = New System.Windows.Forms.GroupBox
        Me.CntEmails = New MelraLin.UI.UserControls.Managers.EmailManager
        Me.PicImage = New System.Windows.Forms.PictureBox
        Me.GbxContact.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GbxEmails.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbxContact
        '
        resources.ApplyResources(Me.GbxContact, "GbxContact")
        Me.GbxContact.Controls.Add(Me.TableLayoutPanel1)
        Me.GbxContact.Controls.Add(Me.GroupBox2)
        Me.GbxContact.Controls.Add(Me.GbxEmails)
        Me.GbxContact.Controls.Add(Me.PicImage)
        Me.GbxContact.Name = "GbxContact"
        Me.GbxContact.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.LblPhone, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtPhone, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblFax, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblWebsite, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtFax, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtWebsite, 4, 0)
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'LblPhone
        '
        resources.ApplyResources(Me.LblPhone, "LblPhone")
        Me.LblPhone.Name = "LblPhone"
        '
        'TxtPhone
        '
        resources.ApplyResources(Me.TxtPhone, "TxtPhone")
        Me.TxtPhone.Name = "TxtPhone"
        '
        'LblFax
        '
        resources.ApplyResources(Me.LblFax, "LblFax")
        Me.LblFax.Name = "LblFax"
        '
        'LblWebsite
        '
        resources.ApplyResources(Me.LblWebsite, "LblWebsite")
        Me.LblWebsite.Name = "LblWebsite"
        '
        'TxtFax
        '
        resources.ApplyResources(Me.TxtFax, "TxtFax")
        Me.TxtFax.Name = "TxtFax"
        '
        'TxtWebsite
        '
        resources.ApplyResources(Me.TxtWebsite, "TxtWebsite")
        Me.TxtWebsite.Name = "TxtWebsite"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'GbxEmails
        '
        resources.ApplyResources(Me.GbxEmails, "GbxEmails")
        Me.GbxEmails.Controls.Add(Me.CntEmails)
        Me.GbxEmails.Name = "GbxEmails"
        Me.GbxEmails.TabStop = False
        '
        'CntEmails
        '
        resources.ApplyResources(Me.CntEmails, "CntEmails")
        Me.CntEmails.Name = "CntEmails"
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'CompanyContactEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxContact)
        Me.Name = "CompanyContactEditor"
        Me.GbxContact.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GbxEmails.ResumeLayout(False)
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxContact As System.Windows.Forms.GroupBox
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents GbxEmails As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CntEmails As MelraLin.UI.UserControls.Managers.EmailManager
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents TxtPhone As System.Windows.Forms.TextBox
    Friend WithEvents LblFax As System.Windows.Forms.Label
    Friend WithEvents LblWebsite As System.Windows.Forms.Label
    Friend WithEvents TxtFax As System.Windows.Forms.TextBox
    Friend WithEvents TxtWebsite As System.Windows.Forms.TextBox
End Class
End Namespace
