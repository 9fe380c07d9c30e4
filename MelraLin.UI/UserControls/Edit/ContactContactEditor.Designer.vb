Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContactContactEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ContactContactEditor))
        Me.GbxContact = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GbxEmails = New System.Windows.Forms.GroupBox()
        Me.CntEmails = New MelraLin.UI.UserControls.Managers.EmailManager()
        Me.TlpLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.LblIM = New System.Windows.Forms.Label()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.LblMobilePhone = New System.Windows.Forms.Label()
        Me.TxtPhone = New System.Windows.Forms.TextBox()
        Me.TxtMobilePhone = New System.Windows.Forms.TextBox()
        Me.TxtIM = New System.Windows.Forms.TextBox()
        Me.LblFax = New System.Windows.Forms.Label()
        Me.LblWebsite = New System.Windows.Forms.Label()
        Me.TxtFax = New System.Windows.Forms.TextBox()
        Me.TxtWebsite = New System.Windows.Forms.TextBox()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.GbxContact.SuspendLayout()
        Me.GbxEmails.SuspendLayout()
        Me.TlpLayout.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbxContact
        '
        resources.ApplyResources(Me.GbxContact, "GbxContact")
        Me.GbxContact.Controls.Add(Me.GroupBox2)
        Me.GbxContact.Controls.Add(Me.GbxEmails)
        Me.GbxContact.Controls.Add(Me.TlpLayout)
        Me.GbxContact.Controls.Add(Me.PicImage)
        Me.GbxContact.Name = "GbxContact"
        Me.GbxContact.TabStop = False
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
        Me.CntEmails.Entity = Nothing
        Me.CntEmails.Name = "CntEmails"
        '
        'TlpLayout
        '
        resources.ApplyResources(Me.TlpLayout, "TlpLayout")
        Me.TlpLayout.Controls.Add(Me.LblIM, 3, 0)
        Me.TlpLayout.Controls.Add(Me.LblPhone, 0, 0)
        Me.TlpLayout.Controls.Add(Me.LblMobilePhone, 0, 1)
        Me.TlpLayout.Controls.Add(Me.TxtPhone, 1, 0)
        Me.TlpLayout.Controls.Add(Me.TxtMobilePhone, 1, 1)
        Me.TlpLayout.Controls.Add(Me.TxtIM, 4, 0)
        Me.TlpLayout.Controls.Add(Me.LblFax, 0, 2)
        Me.TlpLayout.Controls.Add(Me.LblWebsite, 3, 1)
        Me.TlpLayout.Controls.Add(Me.TxtFax, 1, 2)
        Me.TlpLayout.Controls.Add(Me.TxtWebsite, 4, 1)
        Me.TlpLayout.Name = "TlpLayout"
        '
        'LblIM
        '
        resources.ApplyResources(Me.LblIM, "LblIM")
        Me.LblIM.Name = "LblIM"
        '
        'LblPhone
        '
        resources.ApplyResources(Me.LblPhone, "LblPhone")
        Me.LblPhone.Name = "LblPhone"
        '
        'LblMobilePhone
        '
        resources.ApplyResources(Me.LblMobilePhone, "LblMobilePhone")
        Me.LblMobilePhone.Name = "LblMobilePhone"
        '
        'TxtPhone
        '
        resources.ApplyResources(Me.TxtPhone, "TxtPhone")
        Me.TxtPhone.Name = "TxtPhone"
        '
        'TxtMobilePhone
        '
        resources.ApplyResources(Me.TxtMobilePhone, "TxtMobilePhone")
        Me.TxtMobilePhone.Name = "TxtMobilePhone"
        '
        'TxtIM
        '
        resources.ApplyResources(Me.TxtIM, "TxtIM")
        Me.TxtIM.Name = "TxtIM"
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
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'ContactContactEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxContact)
        Me.Name = "ContactContactEditor"
        Me.GbxContact.ResumeLayout(False)
        Me.GbxEmails.ResumeLayout(False)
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
    Friend WithEvents TxtIM As System.Windows.Forms.TextBox
    Friend WithEvents LblFax As System.Windows.Forms.Label
    Friend WithEvents LblWebsite As System.Windows.Forms.Label
    Friend WithEvents TxtFax As System.Windows.Forms.TextBox
    Friend WithEvents TxtWebsite As System.Windows.Forms.TextBox
    Friend WithEvents GbxEmails As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblIM As System.Windows.Forms.Label
    Friend WithEvents CntEmails As MelraLin.UI.UserControls.Managers.EmailManager
End Class
End Namespace
