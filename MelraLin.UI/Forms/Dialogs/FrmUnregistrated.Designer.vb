Namespace Forms.Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUnregistrated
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUnregistrated))
        Me.LblAppName = New System.Windows.Forms.Label()
        Me.LblCopyright = New System.Windows.Forms.Label()
        Me.GrbSeperator = New System.Windows.Forms.GroupBox()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnRandom3 = New System.Windows.Forms.Button()
        Me.BtnRandom2 = New System.Windows.Forms.Button()
        Me.BtnRandom1 = New System.Windows.Forms.Button()
        Me.LblButtonToPress = New System.Windows.Forms.Label()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.PicIdeal = New System.Windows.Forms.PictureBox()
        Me.LnkAppWebsite = New System.Windows.Forms.LinkLabel()
        Me.LnkRegistrationForm = New System.Windows.Forms.LinkLabel()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PicIdeal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblAppName
        '
        resources.ApplyResources(Me.LblAppName, "LblAppName")
        Me.LblAppName.Name = "LblAppName"
        '
        'LblCopyright
        '
        resources.ApplyResources(Me.LblCopyright, "LblCopyright")
        Me.LblCopyright.Name = "LblCopyright"
        '
        'GrbSeperator
        '
        resources.ApplyResources(Me.GrbSeperator, "GrbSeperator")
        Me.GrbSeperator.Name = "GrbSeperator"
        Me.GrbSeperator.TabStop = False
        '
        'PicLogo
        '
        resources.ApplyResources(Me.PicLogo, "PicLogo")
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.TabStop = False
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.PicLogo)
        Me.Panel1.Name = "Panel1"
        '
        'BtnRandom3
        '
        resources.ApplyResources(Me.BtnRandom3, "BtnRandom3")
        Me.BtnRandom3.Name = "BtnRandom3"
        Me.BtnRandom3.Tag = "3"
        Me.BtnRandom3.UseVisualStyleBackColor = True
        '
        'BtnRandom2
        '
        resources.ApplyResources(Me.BtnRandom2, "BtnRandom2")
        Me.BtnRandom2.Name = "BtnRandom2"
        Me.BtnRandom2.Tag = "2"
        Me.BtnRandom2.UseVisualStyleBackColor = True
        '
        'BtnRandom1
        '
        resources.ApplyResources(Me.BtnRandom1, "BtnRandom1")
        Me.BtnRandom1.Name = "BtnRandom1"
        Me.BtnRandom1.Tag = "1"
        Me.BtnRandom1.UseVisualStyleBackColor = True
        '
        'LblButtonToPress
        '
        resources.ApplyResources(Me.LblButtonToPress, "LblButtonToPress")
        Me.LblButtonToPress.Name = "LblButtonToPress"
        '
        'LblDescription
        '
        resources.ApplyResources(Me.LblDescription, "LblDescription")
        Me.LblDescription.Name = "LblDescription"
        '
        'PicIdeal
        '
        resources.ApplyResources(Me.PicIdeal, "PicIdeal")
        Me.PicIdeal.Name = "PicIdeal"
        Me.PicIdeal.TabStop = False
        '
        'LnkAppWebsite
        '
        resources.ApplyResources(Me.LnkAppWebsite, "LnkAppWebsite")
        Me.LnkAppWebsite.Name = "LnkAppWebsite"
        Me.LnkAppWebsite.TabStop = True
        '
        'LnkRegistrationForm
        '
        resources.ApplyResources(Me.LnkRegistrationForm, "LnkRegistrationForm")
        Me.LnkRegistrationForm.Name = "LnkRegistrationForm"
        Me.LnkRegistrationForm.TabStop = True
        '
        'FrmUnregistrated
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.LnkRegistrationForm)
        Me.Controls.Add(Me.LnkAppWebsite)
        Me.Controls.Add(Me.PicIdeal)
        Me.Controls.Add(Me.LblDescription)
        Me.Controls.Add(Me.LblButtonToPress)
        Me.Controls.Add(Me.BtnRandom1)
        Me.Controls.Add(Me.BtnRandom2)
        Me.Controls.Add(Me.BtnRandom3)
        Me.Controls.Add(Me.GrbSeperator)
        Me.Controls.Add(Me.LblCopyright)
        Me.Controls.Add(Me.LblAppName)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmUnregistrated"
        Me.ShowInTaskbar = False
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PicIdeal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblAppName As System.Windows.Forms.Label
    Friend WithEvents LblCopyright As System.Windows.Forms.Label
    Friend WithEvents GrbSeperator As System.Windows.Forms.GroupBox
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnRandom3 As System.Windows.Forms.Button
    Friend WithEvents BtnRandom2 As System.Windows.Forms.Button
    Friend WithEvents BtnRandom1 As System.Windows.Forms.Button
    Friend WithEvents LblButtonToPress As System.Windows.Forms.Label
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents PicIdeal As System.Windows.Forms.PictureBox
    Friend WithEvents LnkAppWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkRegistrationForm As System.Windows.Forms.LinkLabel

End Class
End Namespace
