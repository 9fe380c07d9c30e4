Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContactPersonalEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ContactPersonalEditor))
        Me.GbxName = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtInitials = New System.Windows.Forms.TextBox()
        Me.LblInitials = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.CmbTitle = New System.Windows.Forms.ComboBox()
        Me.GbxSep1 = New System.Windows.Forms.GroupBox()
        Me.LblPreviewName = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtLastname = New System.Windows.Forms.TextBox()
        Me.LblLastname = New System.Windows.Forms.Label()
        Me.TxtMiddlename = New System.Windows.Forms.TextBox()
        Me.LblMiddlename = New System.Windows.Forms.Label()
        Me.LblFirstname = New System.Windows.Forms.Label()
        Me.TxtFirstname = New System.Windows.Forms.TextBox()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.GbxInformation = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.CmbBirthCountry = New MelraLin.UI.Components.Controls.ExtendedBasis.CountryComboBox()
        Me.CmbNationality = New MelraLin.UI.Components.Controls.ExtendedBasis.CountryComboBox()
        Me.LblBirthPlace = New System.Windows.Forms.Label()
        Me.LblBirthCountry = New System.Windows.Forms.Label()
        Me.LblNationality = New System.Windows.Forms.Label()
        Me.LblDateOfBird = New System.Windows.Forms.Label()
        Me.LblAge = New System.Windows.Forms.Label()
        Me.TxtAge = New System.Windows.Forms.TextBox()
        Me.LblGender = New System.Windows.Forms.Label()
        Me.CmbGender = New System.Windows.Forms.ComboBox()
        Me.TxtBirthday = New System.Windows.Forms.MaskedTextBox()
        Me.TxtBirthPlace = New System.Windows.Forms.TextBox()
        Me.LblNin = New System.Windows.Forms.Label()
        Me.TxtNin = New System.Windows.Forms.TextBox()
        Me.LblBankAccount = New System.Windows.Forms.Label()
        Me.TxtBankAccount = New System.Windows.Forms.TextBox()
        Me.GbxAttributes = New System.Windows.Forms.GroupBox()
        Me.ChkIsFavorite = New System.Windows.Forms.CheckBox()
        Me.TlpBalloon = New System.Windows.Forms.ToolTip(Me.components)
        Me.GbxName.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxInformation.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GbxAttributes.SuspendLayout()
        Me.SuspendLayout()
        '
        'GbxName
        '
        resources.ApplyResources(Me.GbxName, "GbxName")
        Me.GbxName.Controls.Add(Me.TableLayoutPanel4)
        Me.GbxName.Controls.Add(Me.TableLayoutPanel3)
        Me.GbxName.Controls.Add(Me.GbxSep1)
        Me.GbxName.Controls.Add(Me.LblPreviewName)
        Me.GbxName.Controls.Add(Me.TableLayoutPanel1)
        Me.GbxName.Controls.Add(Me.PicImage)
        Me.GbxName.Name = "GbxName"
        Me.GbxName.TabStop = False
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.TxtInitials, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LblInitials, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'TxtInitials
        '
        resources.ApplyResources(Me.TxtInitials, "TxtInitials")
        Me.TxtInitials.Name = "TxtInitials"
        '
        'LblInitials
        '
        resources.ApplyResources(Me.LblInitials, "LblInitials")
        Me.LblInitials.Name = "LblInitials"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.LblTitle, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CmbTitle, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'LblTitle
        '
        resources.ApplyResources(Me.LblTitle, "LblTitle")
        Me.LblTitle.Name = "LblTitle"
        '
        'CmbTitle
        '
        Me.CmbTitle.FormattingEnabled = True
        resources.ApplyResources(Me.CmbTitle, "CmbTitle")
        Me.CmbTitle.Name = "CmbTitle"
        '
        'GbxSep1
        '
        resources.ApplyResources(Me.GbxSep1, "GbxSep1")
        Me.GbxSep1.Name = "GbxSep1"
        Me.GbxSep1.TabStop = False
        '
        'LblPreviewName
        '
        resources.ApplyResources(Me.LblPreviewName, "LblPreviewName")
        Me.LblPreviewName.Name = "LblPreviewName"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLastname, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLastname, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtMiddlename, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblMiddlename, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblFirstname, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtFirstname, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TxtLastname
        '
        resources.ApplyResources(Me.TxtLastname, "TxtLastname")
        Me.TxtLastname.Name = "TxtLastname"
        '
        'LblLastname
        '
        resources.ApplyResources(Me.LblLastname, "LblLastname")
        Me.LblLastname.Name = "LblLastname"
        '
        'TxtMiddlename
        '
        resources.ApplyResources(Me.TxtMiddlename, "TxtMiddlename")
        Me.TxtMiddlename.Name = "TxtMiddlename"
        '
        'LblMiddlename
        '
        resources.ApplyResources(Me.LblMiddlename, "LblMiddlename")
        Me.LblMiddlename.Name = "LblMiddlename"
        '
        'LblFirstname
        '
        resources.ApplyResources(Me.LblFirstname, "LblFirstname")
        Me.LblFirstname.Name = "LblFirstname"
        '
        'TxtFirstname
        '
        resources.ApplyResources(Me.TxtFirstname, "TxtFirstname")
        Me.TxtFirstname.Name = "TxtFirstname"
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'GbxInformation
        '
        resources.ApplyResources(Me.GbxInformation, "GbxInformation")
        Me.GbxInformation.Controls.Add(Me.TableLayoutPanel2)
        Me.GbxInformation.Name = "GbxInformation"
        Me.GbxInformation.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.CmbBirthCountry, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.CmbNationality, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LblBirthPlace, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LblBirthCountry, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LblNationality, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LblDateOfBird, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LblAge, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TxtAge, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LblGender, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.CmbGender, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TxtBirthday, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TxtBirthPlace, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LblNin, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TxtNin, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LblBankAccount, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TxtBankAccount, 7, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'CmbBirthCountry
        '
        resources.ApplyResources(Me.CmbBirthCountry, "CmbBirthCountry")
        Me.CmbBirthCountry.FormattingEnabled = True
        Me.CmbBirthCountry.Name = "CmbBirthCountry"
        '
        'CmbNationality
        '
        resources.ApplyResources(Me.CmbNationality, "CmbNationality")
        Me.CmbNationality.FormattingEnabled = True
        Me.CmbNationality.Name = "CmbNationality"
        '
        'LblBirthPlace
        '
        resources.ApplyResources(Me.LblBirthPlace, "LblBirthPlace")
        Me.LblBirthPlace.Name = "LblBirthPlace"
        '
        'LblBirthCountry
        '
        resources.ApplyResources(Me.LblBirthCountry, "LblBirthCountry")
        Me.LblBirthCountry.Name = "LblBirthCountry"
        '
        'LblNationality
        '
        resources.ApplyResources(Me.LblNationality, "LblNationality")
        Me.LblNationality.Name = "LblNationality"
        '
        'LblDateOfBird
        '
        resources.ApplyResources(Me.LblDateOfBird, "LblDateOfBird")
        Me.LblDateOfBird.Name = "LblDateOfBird"
        '
        'LblAge
        '
        resources.ApplyResources(Me.LblAge, "LblAge")
        Me.LblAge.Name = "LblAge"
        '
        'TxtAge
        '
        resources.ApplyResources(Me.TxtAge, "TxtAge")
        Me.TxtAge.Name = "TxtAge"
        Me.TxtAge.ReadOnly = True
        Me.TxtAge.TabStop = False
        '
        'LblGender
        '
        resources.ApplyResources(Me.LblGender, "LblGender")
        Me.LblGender.Name = "LblGender"
        '
        'CmbGender
        '
        resources.ApplyResources(Me.CmbGender, "CmbGender")
        Me.CmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGender.FormattingEnabled = True
        Me.CmbGender.Name = "CmbGender"
        '
        'TxtBirthday
        '
        resources.ApplyResources(Me.TxtBirthday, "TxtBirthday")
        Me.TxtBirthday.Name = "TxtBirthday"
        Me.TxtBirthday.ValidatingType = GetType(Date)
        '
        'TxtBirthPlace
        '
        resources.ApplyResources(Me.TxtBirthPlace, "TxtBirthPlace")
        Me.TxtBirthPlace.Name = "TxtBirthPlace"
        '
        'LblNin
        '
        resources.ApplyResources(Me.LblNin, "LblNin")
        Me.LblNin.Name = "LblNin"
        '
        'TxtNin
        '
        resources.ApplyResources(Me.TxtNin, "TxtNin")
        Me.TxtNin.Name = "TxtNin"
        '
        'LblBankAccount
        '
        resources.ApplyResources(Me.LblBankAccount, "LblBankAccount")
        Me.LblBankAccount.Name = "LblBankAccount"
        '
        'TxtBankAccount
        '
        resources.ApplyResources(Me.TxtBankAccount, "TxtBankAccount")
        Me.TxtBankAccount.Name = "TxtBankAccount"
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
        'TlpBalloon
        '
        Me.TlpBalloon.IsBalloon = True
        '
        'ContactPersonalEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.GbxAttributes)
        Me.Controls.Add(Me.GbxInformation)
        Me.Controls.Add(Me.GbxName)
        Me.Name = "ContactPersonalEditor"
        Me.GbxName.ResumeLayout(False)
        Me.GbxName.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxInformation.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GbxAttributes.ResumeLayout(False)
        Me.GbxAttributes.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxName As System.Windows.Forms.GroupBox
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TxtLastname As System.Windows.Forms.TextBox
    Friend WithEvents LblLastname As System.Windows.Forms.Label
    Friend WithEvents TxtMiddlename As System.Windows.Forms.TextBox
    Friend WithEvents LblMiddlename As System.Windows.Forms.Label
    Friend WithEvents LblFirstname As System.Windows.Forms.Label
    Friend WithEvents TxtFirstname As System.Windows.Forms.TextBox
    Friend WithEvents GbxInformation As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblDateOfBird As System.Windows.Forms.Label
    Friend WithEvents LblAge As System.Windows.Forms.Label
    Friend WithEvents TxtAge As System.Windows.Forms.TextBox
    Friend WithEvents LblGender As System.Windows.Forms.Label
    Friend WithEvents CmbGender As System.Windows.Forms.ComboBox
    Friend WithEvents TxtBirthday As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LblBirthCountry As System.Windows.Forms.Label
    Friend WithEvents LblNationality As System.Windows.Forms.Label
    Friend WithEvents CmbTitle As System.Windows.Forms.ComboBox
    Friend WithEvents GbxSep1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblPreviewName As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TxtInitials As System.Windows.Forms.TextBox
    Friend WithEvents LblInitials As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents LblBirthPlace As System.Windows.Forms.Label
    Friend WithEvents TxtBirthPlace As System.Windows.Forms.TextBox
    Friend WithEvents LblNin As System.Windows.Forms.Label
    Friend WithEvents TxtNin As System.Windows.Forms.TextBox
    Friend WithEvents GbxAttributes As System.Windows.Forms.GroupBox
    Friend WithEvents ChkIsFavorite As System.Windows.Forms.CheckBox
    Friend WithEvents TlpBalloon As System.Windows.Forms.ToolTip
    Friend WithEvents CmbNationality As MelraLin.UI.Components.Controls.ExtendedBasis.CountryComboBox
    Friend WithEvents CmbBirthCountry As MelraLin.UI.Components.Controls.ExtendedBasis.CountryComboBox
    Friend WithEvents LblBankAccount As System.Windows.Forms.Label
    Friend WithEvents TxtBankAccount As System.Windows.Forms.TextBox

End Class
End Namespace
