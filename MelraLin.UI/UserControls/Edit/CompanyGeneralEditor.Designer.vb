Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompanyGeneralEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl  overrides dispose to clean up the component list.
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

    'Required by the Windows  Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows  Designer
    'It can be modified using the Windows  Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CompanyGeneralEditor))
        Me.GbxGeneral = New System.Windows.Forms.GroupBox()
        Me.TlpEmail = New System.Windows.Forms.TableLayoutPanel()
        Me.LblName = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.LblBranche = New System.Windows.Forms.Label()
        Me.TxtBranche = New System.Windows.Forms.TextBox()
        Me.LblDisctription = New System.Windows.Forms.Label()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.GbxAttributes = New System.Windows.Forms.GroupBox()
        Me.ChkIsFavorite = New System.Windows.Forms.CheckBox()
        Me.GbxGeneral.SuspendLayout()
        Me.TlpEmail.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxAttributes.SuspendLayout()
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
        Me.TlpEmail.Controls.Add(Me.LblName, 0, 0)
        Me.TlpEmail.Controls.Add(Me.TxtName, 1, 0)
        Me.TlpEmail.Controls.Add(Me.LblBranche, 0, 1)
        Me.TlpEmail.Controls.Add(Me.TxtBranche, 1, 1)
        Me.TlpEmail.Controls.Add(Me.LblDisctription, 0, 2)
        Me.TlpEmail.Controls.Add(Me.TxtDescription, 1, 2)
        Me.TlpEmail.Name = "TlpEmail"
        '
        'LblName
        '
        resources.ApplyResources(Me.LblName, "LblName")
        Me.LblName.Name = "LblName"
        '
        'TxtName
        '
        resources.ApplyResources(Me.TxtName, "TxtName")
        Me.TxtName.Name = "TxtName"
        '
        'LblBranche
        '
        resources.ApplyResources(Me.LblBranche, "LblBranche")
        Me.LblBranche.Name = "LblBranche"
        '
        'TxtBranche
        '
        resources.ApplyResources(Me.TxtBranche, "TxtBranche")
        Me.TxtBranche.Name = "TxtBranche"
        '
        'LblDisctription
        '
        resources.ApplyResources(Me.LblDisctription, "LblDisctription")
        Me.LblDisctription.Name = "LblDisctription"
        '
        'TxtDescription
        '
        resources.ApplyResources(Me.TxtDescription, "TxtDescription")
        Me.TxtDescription.Name = "TxtDescription"
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'GbxAttributes
        '
        resources.ApplyResources(Me.GbxAttributes, "GbxAttributes")
        Me.GbxAttributes.Controls.Add(Me.ChkIsFavorite)
        Me.GbxAttributes.Name = "GbxAttributes"
        Me.GbxAttributes.TabStop = False
        '
        'ChkIsFavorite
        '
        resources.ApplyResources(Me.ChkIsFavorite, "ChkIsFavorite")
        Me.ChkIsFavorite.Name = "ChkIsFavorite"
        Me.ChkIsFavorite.UseVisualStyleBackColor = True
        '
        'CompanyGeneralEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxAttributes)
        Me.Controls.Add(Me.GbxGeneral)
        Me.Name = "CompanyGeneralEditor"
        Me.GbxGeneral.ResumeLayout(False)
        Me.TlpEmail.ResumeLayout(False)
        Me.TlpEmail.PerformLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxAttributes.ResumeLayout(False)
        Me.GbxAttributes.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents TlpEmail As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents TxtName As TextBox
    Friend WithEvents LblBranche As Label
    Friend WithEvents TxtBranche As TextBox
    Friend WithEvents LblDisctription As Label
    Friend WithEvents TxtDescription As TextBox
    Friend WithEvents GbxAttributes As GroupBox
    Friend WithEvents ChkIsFavorite As CheckBox
End Class
End Namespace
