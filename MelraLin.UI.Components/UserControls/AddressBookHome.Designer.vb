Namespace UserControls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddressBookHome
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddressBookHome))
        Me.GbxLogo = New System.Windows.Forms.GroupBox()
        Me.PicLogo = New MelraLin.UI.Components.Controls.ExtendedBasis.PictureBoxAutoSize()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.TxtPhone = New System.Windows.Forms.TextBox()
        Me.LblAdministrator = New System.Windows.Forms.Label()
        Me.TxtAdministrator = New System.Windows.Forms.TextBox()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.GbxAddressbook = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblName = New System.Windows.Forms.Label()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.GbxLogo.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GbxAddressbook.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GbxLogo
        '
        Me.GbxLogo.Controls.Add(Me.PicLogo)
        resources.ApplyResources(Me.GbxLogo, "GbxLogo")
        Me.GbxLogo.Name = "GbxLogo"
        Me.GbxLogo.TabStop = False
        '
        'PicLogo
        '
        Me.PicLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.PicLogo, "PicLogo")
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TxtEmail, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblEmail, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtPhone, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblAdministrator, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtAdministrator, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblPhone, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TxtEmail
        '
        Me.TxtEmail.BackColor = System.Drawing.SystemColors.Info
        resources.ApplyResources(Me.TxtEmail, "TxtEmail")
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.ReadOnly = True
        '
        'LblEmail
        '
        resources.ApplyResources(Me.LblEmail, "LblEmail")
        Me.LblEmail.Name = "LblEmail"
        '
        'TxtPhone
        '
        Me.TxtPhone.BackColor = System.Drawing.SystemColors.Info
        resources.ApplyResources(Me.TxtPhone, "TxtPhone")
        Me.TxtPhone.Name = "TxtPhone"
        Me.TxtPhone.ReadOnly = True
        '
        'LblAdministrator
        '
        resources.ApplyResources(Me.LblAdministrator, "LblAdministrator")
        Me.LblAdministrator.Name = "LblAdministrator"
        '
        'TxtAdministrator
        '
        Me.TxtAdministrator.BackColor = System.Drawing.SystemColors.Info
        resources.ApplyResources(Me.TxtAdministrator, "TxtAdministrator")
        Me.TxtAdministrator.Name = "TxtAdministrator"
        Me.TxtAdministrator.ReadOnly = True
        '
        'LblPhone
        '
        resources.ApplyResources(Me.LblPhone, "LblPhone")
        Me.LblPhone.Name = "LblPhone"
        '
        'GbxAddressbook
        '
        Me.GbxAddressbook.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.GbxAddressbook, "GbxAddressbook")
        Me.GbxAddressbook.Name = "GbxAddressbook"
        Me.GbxAddressbook.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.LblName, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LblDescription, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TxtName, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TxtDescription, 1, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'LblName
        '
        resources.ApplyResources(Me.LblName, "LblName")
        Me.LblName.Name = "LblName"
        '
        'LblDescription
        '
        resources.ApplyResources(Me.LblDescription, "LblDescription")
        Me.LblDescription.Name = "LblDescription"
        '
        'TxtName
        '
        Me.TxtName.BackColor = System.Drawing.SystemColors.Info
        resources.ApplyResources(Me.TxtName, "TxtName")
        Me.TxtName.Name = "TxtName"
        Me.TxtName.ReadOnly = True
        '
        'TxtDescription
        '
        Me.TxtDescription.BackColor = System.Drawing.SystemColors.Info
        resources.ApplyResources(Me.TxtDescription, "TxtDescription")
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.ReadOnly = True
        '
        'AddressBookHome
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxAddressbook)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GbxLogo)
        Me.Name = "AddressBookHome"
        Me.GbxLogo.ResumeLayout(False)
        Me.GbxLogo.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GbxAddressbook.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxLogo As System.Windows.Forms.GroupBox
    Friend WithEvents PicLogo As MelraLin.UI.Components.Controls.ExtendedBasis.PictureBoxAutoSize
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents TxtPhone As System.Windows.Forms.TextBox
    Friend WithEvents LblAdministrator As System.Windows.Forms.Label
    Friend WithEvents TxtAdministrator As System.Windows.Forms.TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents GbxAddressbook As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents TxtDescription As System.Windows.Forms.TextBox

End Class
End Namespace
