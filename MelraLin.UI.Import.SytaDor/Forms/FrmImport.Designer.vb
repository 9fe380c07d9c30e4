Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImport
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImport))
        Me.ImgImage = New System.Windows.Forms.PictureBox()
        Me.GbxImport = New System.Windows.Forms.GroupBox()
        Me.BtnBrowseAddressbook = New System.Windows.Forms.Button()
        Me.TxtAddressbookPath = New System.Windows.Forms.TextBox()
        Me.LblAddressbookPath = New System.Windows.Forms.Label()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.GbxProgress = New System.Windows.Forms.GroupBox()
        Me.TlpProgress = New System.Windows.Forms.TableLayoutPanel()
        Me.PrbStep6ImportContacts = New System.Windows.Forms.ProgressBar()
        Me.ImgStep6ImportContacts = New System.Windows.Forms.PictureBox()
        Me.PrbStep5ImportCompanies = New System.Windows.Forms.ProgressBar()
        Me.ImgStep5ImportCompanies = New System.Windows.Forms.PictureBox()
        Me.LblStep5ImportCompanies = New System.Windows.Forms.Label()
        Me.PrbStep4ImportGroups = New System.Windows.Forms.ProgressBar()
        Me.ImgStep4ImportGroups = New System.Windows.Forms.PictureBox()
        Me.PrbStep3ImportPictures = New System.Windows.Forms.ProgressBar()
        Me.ImgStep3ImportPictures = New System.Windows.Forms.PictureBox()
        Me.PrbStep99CloseAndDeleteAddressbook = New System.Windows.Forms.ProgressBar()
        Me.LblStep99CloseAndDeleteAddressbook = New System.Windows.Forms.Label()
        Me.ImgStep2OpenAddressbook = New System.Windows.Forms.PictureBox()
        Me.LblStep2OpenAddressbook = New System.Windows.Forms.Label()
        Me.LblStep1CopyAddressbook = New System.Windows.Forms.Label()
        Me.ImgStep1CopyAddressbook = New System.Windows.Forms.PictureBox()
        Me.LblStep2Version = New System.Windows.Forms.Label()
        Me.ImgStep99CloseAndDeleteAddressbook = New System.Windows.Forms.PictureBox()
        Me.PrbStep1CopyAddressbook = New System.Windows.Forms.ProgressBar()
        Me.LblStep3ImportPictures = New System.Windows.Forms.Label()
        Me.LblStep4ImportGroups = New System.Windows.Forms.Label()
        Me.LblStep6ImportContacts = New System.Windows.Forms.Label()
        Me.GbxDetails = New System.Windows.Forms.GroupBox()
        Me.LstLog = New System.Windows.Forms.ListView()
        Me.ClnLogText = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnImport = New System.Windows.Forms.Button()
        Me.ImgStates = New System.Windows.Forms.ImageList(Me.components)
        Me.BgwImporter = New System.ComponentModel.BackgroundWorker()
        CType(Me.ImgImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxImport.SuspendLayout()
        Me.GbxProgress.SuspendLayout()
        Me.TlpProgress.SuspendLayout()
        CType(Me.ImgStep6ImportContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgStep5ImportCompanies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgStep4ImportGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgStep3ImportPictures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgStep2OpenAddressbook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgStep1CopyAddressbook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgStep99CloseAndDeleteAddressbook, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImgImage
        '
        resources.ApplyResources(Me.ImgImage, "ImgImage")
        Me.ImgImage.Name = "ImgImage"
        Me.ImgImage.TabStop = False
        '
        'GbxImport
        '
        resources.ApplyResources(Me.GbxImport, "GbxImport")
        Me.GbxImport.Controls.Add(Me.BtnBrowseAddressbook)
        Me.GbxImport.Controls.Add(Me.TxtAddressbookPath)
        Me.GbxImport.Controls.Add(Me.LblAddressbookPath)
        Me.GbxImport.Name = "GbxImport"
        Me.GbxImport.TabStop = False
        '
        'BtnBrowseAddressbook
        '
        resources.ApplyResources(Me.BtnBrowseAddressbook, "BtnBrowseAddressbook")
        Me.BtnBrowseAddressbook.Name = "BtnBrowseAddressbook"
        Me.BtnBrowseAddressbook.UseVisualStyleBackColor = True
        '
        'TxtAddressbookPath
        '
        resources.ApplyResources(Me.TxtAddressbookPath, "TxtAddressbookPath")
        Me.TxtAddressbookPath.Name = "TxtAddressbookPath"
        Me.TxtAddressbookPath.ReadOnly = True
        '
        'LblAddressbookPath
        '
        resources.ApplyResources(Me.LblAddressbookPath, "LblAddressbookPath")
        Me.LblAddressbookPath.Name = "LblAddressbookPath"
        '
        'LblDescription
        '
        resources.ApplyResources(Me.LblDescription, "LblDescription")
        Me.LblDescription.Name = "LblDescription"
        '
        'GbxProgress
        '
        resources.ApplyResources(Me.GbxProgress, "GbxProgress")
        Me.GbxProgress.Controls.Add(Me.TlpProgress)
        Me.GbxProgress.Name = "GbxProgress"
        Me.GbxProgress.TabStop = False
        '
        'TlpProgress
        '
        resources.ApplyResources(Me.TlpProgress, "TlpProgress")
        Me.TlpProgress.Controls.Add(Me.PrbStep6ImportContacts, 2, 5)
        Me.TlpProgress.Controls.Add(Me.ImgStep6ImportContacts, 1, 5)
        Me.TlpProgress.Controls.Add(Me.PrbStep5ImportCompanies, 2, 4)
        Me.TlpProgress.Controls.Add(Me.ImgStep5ImportCompanies, 1, 4)
        Me.TlpProgress.Controls.Add(Me.LblStep5ImportCompanies, 0, 4)
        Me.TlpProgress.Controls.Add(Me.PrbStep4ImportGroups, 2, 3)
        Me.TlpProgress.Controls.Add(Me.ImgStep4ImportGroups, 1, 3)
        Me.TlpProgress.Controls.Add(Me.PrbStep3ImportPictures, 2, 2)
        Me.TlpProgress.Controls.Add(Me.ImgStep3ImportPictures, 1, 2)
        Me.TlpProgress.Controls.Add(Me.PrbStep99CloseAndDeleteAddressbook, 2, 6)
        Me.TlpProgress.Controls.Add(Me.LblStep99CloseAndDeleteAddressbook, 0, 6)
        Me.TlpProgress.Controls.Add(Me.ImgStep2OpenAddressbook, 1, 1)
        Me.TlpProgress.Controls.Add(Me.LblStep2OpenAddressbook, 0, 1)
        Me.TlpProgress.Controls.Add(Me.LblStep1CopyAddressbook, 0, 0)
        Me.TlpProgress.Controls.Add(Me.ImgStep1CopyAddressbook, 1, 0)
        Me.TlpProgress.Controls.Add(Me.LblStep2Version, 2, 1)
        Me.TlpProgress.Controls.Add(Me.ImgStep99CloseAndDeleteAddressbook, 1, 6)
        Me.TlpProgress.Controls.Add(Me.PrbStep1CopyAddressbook, 2, 0)
        Me.TlpProgress.Controls.Add(Me.LblStep3ImportPictures, 0, 2)
        Me.TlpProgress.Controls.Add(Me.LblStep4ImportGroups, 0, 3)
        Me.TlpProgress.Controls.Add(Me.LblStep6ImportContacts, 0, 5)
        Me.TlpProgress.Name = "TlpProgress"
        '
        'PrbStep6ImportContacts
        '
        resources.ApplyResources(Me.PrbStep6ImportContacts, "PrbStep6ImportContacts")
        Me.PrbStep6ImportContacts.Name = "PrbStep6ImportContacts"
        '
        'ImgStep6ImportContacts
        '
        resources.ApplyResources(Me.ImgStep6ImportContacts, "ImgStep6ImportContacts")
        Me.ImgStep6ImportContacts.Name = "ImgStep6ImportContacts"
        Me.ImgStep6ImportContacts.TabStop = False
        '
        'PrbStep5ImportCompanies
        '
        resources.ApplyResources(Me.PrbStep5ImportCompanies, "PrbStep5ImportCompanies")
        Me.PrbStep5ImportCompanies.Name = "PrbStep5ImportCompanies"
        '
        'ImgStep5ImportCompanies
        '
        resources.ApplyResources(Me.ImgStep5ImportCompanies, "ImgStep5ImportCompanies")
        Me.ImgStep5ImportCompanies.Name = "ImgStep5ImportCompanies"
        Me.ImgStep5ImportCompanies.TabStop = False
        '
        'LblStep5ImportCompanies
        '
        resources.ApplyResources(Me.LblStep5ImportCompanies, "LblStep5ImportCompanies")
        Me.LblStep5ImportCompanies.Name = "LblStep5ImportCompanies"
        '
        'PrbStep4ImportGroups
        '
        resources.ApplyResources(Me.PrbStep4ImportGroups, "PrbStep4ImportGroups")
        Me.PrbStep4ImportGroups.Name = "PrbStep4ImportGroups"
        '
        'ImgStep4ImportGroups
        '
        resources.ApplyResources(Me.ImgStep4ImportGroups, "ImgStep4ImportGroups")
        Me.ImgStep4ImportGroups.Name = "ImgStep4ImportGroups"
        Me.ImgStep4ImportGroups.TabStop = False
        '
        'PrbStep3ImportPictures
        '
        resources.ApplyResources(Me.PrbStep3ImportPictures, "PrbStep3ImportPictures")
        Me.PrbStep3ImportPictures.Name = "PrbStep3ImportPictures"
        '
        'ImgStep3ImportPictures
        '
        resources.ApplyResources(Me.ImgStep3ImportPictures, "ImgStep3ImportPictures")
        Me.ImgStep3ImportPictures.Name = "ImgStep3ImportPictures"
        Me.ImgStep3ImportPictures.TabStop = False
        '
        'PrbStep99CloseAndDeleteAddressbook
        '
        resources.ApplyResources(Me.PrbStep99CloseAndDeleteAddressbook, "PrbStep99CloseAndDeleteAddressbook")
        Me.PrbStep99CloseAndDeleteAddressbook.Name = "PrbStep99CloseAndDeleteAddressbook"
        '
        'LblStep99CloseAndDeleteAddressbook
        '
        resources.ApplyResources(Me.LblStep99CloseAndDeleteAddressbook, "LblStep99CloseAndDeleteAddressbook")
        Me.LblStep99CloseAndDeleteAddressbook.Name = "LblStep99CloseAndDeleteAddressbook"
        '
        'ImgStep2OpenAddressbook
        '
        resources.ApplyResources(Me.ImgStep2OpenAddressbook, "ImgStep2OpenAddressbook")
        Me.ImgStep2OpenAddressbook.Name = "ImgStep2OpenAddressbook"
        Me.ImgStep2OpenAddressbook.TabStop = False
        '
        'LblStep2OpenAddressbook
        '
        resources.ApplyResources(Me.LblStep2OpenAddressbook, "LblStep2OpenAddressbook")
        Me.LblStep2OpenAddressbook.Name = "LblStep2OpenAddressbook"
        '
        'LblStep1CopyAddressbook
        '
        resources.ApplyResources(Me.LblStep1CopyAddressbook, "LblStep1CopyAddressbook")
        Me.LblStep1CopyAddressbook.Name = "LblStep1CopyAddressbook"
        '
        'ImgStep1CopyAddressbook
        '
        resources.ApplyResources(Me.ImgStep1CopyAddressbook, "ImgStep1CopyAddressbook")
        Me.ImgStep1CopyAddressbook.Name = "ImgStep1CopyAddressbook"
        Me.ImgStep1CopyAddressbook.TabStop = False
        '
        'LblStep2Version
        '
        resources.ApplyResources(Me.LblStep2Version, "LblStep2Version")
        Me.LblStep2Version.Name = "LblStep2Version"
        '
        'ImgStep99CloseAndDeleteAddressbook
        '
        resources.ApplyResources(Me.ImgStep99CloseAndDeleteAddressbook, "ImgStep99CloseAndDeleteAddressbook")
        Me.ImgStep99CloseAndDeleteAddressbook.Name = "ImgStep99CloseAndDeleteAddressbook"
        Me.ImgStep99CloseAndDeleteAddressbook.TabStop = False
        '
        'PrbStep1CopyAddressbook
        '
        resources.ApplyResources(Me.PrbStep1CopyAddressbook, "PrbStep1CopyAddressbook")
        Me.PrbStep1CopyAddressbook.Name = "PrbStep1CopyAddressbook"
        '
        'LblStep3ImportPictures
        '
        resources.ApplyResources(Me.LblStep3ImportPictures, "LblStep3ImportPictures")
        Me.LblStep3ImportPictures.Name = "LblStep3ImportPictures"
        '
        'LblStep4ImportGroups
        '
        resources.ApplyResources(Me.LblStep4ImportGroups, "LblStep4ImportGroups")
        Me.LblStep4ImportGroups.Name = "LblStep4ImportGroups"
        '
        'LblStep6ImportContacts
        '
        resources.ApplyResources(Me.LblStep6ImportContacts, "LblStep6ImportContacts")
        Me.LblStep6ImportContacts.Name = "LblStep6ImportContacts"
        '
        'GbxDetails
        '
        resources.ApplyResources(Me.GbxDetails, "GbxDetails")
        Me.GbxDetails.Controls.Add(Me.LstLog)
        Me.GbxDetails.Name = "GbxDetails"
        Me.GbxDetails.TabStop = False
        '
        'LstLog
        '
        resources.ApplyResources(Me.LstLog, "LstLog")
        Me.LstLog.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClnLogText})
        Me.LstLog.FullRowSelect = True
        Me.LstLog.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LstLog.MultiSelect = False
        Me.LstLog.Name = "LstLog"
        Me.LstLog.UseCompatibleStateImageBehavior = False
        Me.LstLog.View = System.Windows.Forms.View.Details
        '
        'ClnLogText
        '
        resources.ApplyResources(Me.ClnLogText, "ClnLogText")
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnImport
        '
        resources.ApplyResources(Me.BtnImport, "BtnImport")
        Me.BtnImport.Name = "BtnImport"
        Me.BtnImport.UseVisualStyleBackColor = True
        '
        'ImgStates
        '
        Me.ImgStates.ImageStream = CType(resources.GetObject("ImgStates.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgStates.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgStates.Images.SetKeyName(0, "accept.png")
        Me.ImgStates.Images.SetKeyName(1, "information.png")
        Me.ImgStates.Images.SetKeyName(2, "exclamation.png")
        '
        'BgwImporter
        '
        Me.BgwImporter.WorkerReportsProgress = True
        Me.BgwImporter.WorkerSupportsCancellation = True
        '
        'FrmImport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnImport)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GbxDetails)
        Me.Controls.Add(Me.GbxProgress)
        Me.Controls.Add(Me.LblDescription)
        Me.Controls.Add(Me.GbxImport)
        Me.Controls.Add(Me.ImgImage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FrmImport"
        CType(Me.ImgImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxImport.ResumeLayout(False)
        Me.GbxImport.PerformLayout()
        Me.GbxProgress.ResumeLayout(False)
        Me.TlpProgress.ResumeLayout(False)
        Me.TlpProgress.PerformLayout()
        CType(Me.ImgStep6ImportContacts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgStep5ImportCompanies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgStep4ImportGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgStep3ImportPictures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgStep2OpenAddressbook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgStep1CopyAddressbook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgStep99CloseAndDeleteAddressbook, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxDetails.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImgImage As System.Windows.Forms.PictureBox
    Friend WithEvents GbxImport As System.Windows.Forms.GroupBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents BtnBrowseAddressbook As System.Windows.Forms.Button
    Friend WithEvents TxtAddressbookPath As System.Windows.Forms.TextBox
    Friend WithEvents LblAddressbookPath As System.Windows.Forms.Label
    Friend WithEvents GbxProgress As System.Windows.Forms.GroupBox
    Friend WithEvents TlpProgress As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ImgStep2OpenAddressbook As System.Windows.Forms.PictureBox
    Friend WithEvents LblStep2OpenAddressbook As System.Windows.Forms.Label
    Friend WithEvents LblStep1CopyAddressbook As System.Windows.Forms.Label
    Friend WithEvents ImgStep1CopyAddressbook As System.Windows.Forms.PictureBox
    Friend WithEvents PrbStep1CopyAddressbook As System.Windows.Forms.ProgressBar
    Friend WithEvents LblStep2Version As System.Windows.Forms.Label
    Friend WithEvents GbxDetails As System.Windows.Forms.GroupBox
    Friend WithEvents LstLog As System.Windows.Forms.ListView
    Friend WithEvents ClnLogText As System.Windows.Forms.ColumnHeader
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnImport As System.Windows.Forms.Button
    Friend WithEvents ImgStates As System.Windows.Forms.ImageList
    Friend WithEvents BgwImporter As System.ComponentModel.BackgroundWorker
    Friend WithEvents LblStep99CloseAndDeleteAddressbook As System.Windows.Forms.Label
    Friend WithEvents ImgStep99CloseAndDeleteAddressbook As System.Windows.Forms.PictureBox
    Friend WithEvents PrbStep99CloseAndDeleteAddressbook As System.Windows.Forms.ProgressBar
    Friend WithEvents PrbStep3ImportPictures As System.Windows.Forms.ProgressBar
    Friend WithEvents ImgStep3ImportPictures As System.Windows.Forms.PictureBox
    Friend WithEvents LblStep3ImportPictures As System.Windows.Forms.Label
    Friend WithEvents PrbStep4ImportGroups As System.Windows.Forms.ProgressBar
    Friend WithEvents ImgStep4ImportGroups As System.Windows.Forms.PictureBox
    Friend WithEvents LblStep4ImportGroups As System.Windows.Forms.Label
    Friend WithEvents PrbStep5ImportCompanies As System.Windows.Forms.ProgressBar
    Friend WithEvents ImgStep5ImportCompanies As System.Windows.Forms.PictureBox
    Friend WithEvents LblStep5ImportCompanies As System.Windows.Forms.Label
    Friend WithEvents PrbStep6ImportContacts As System.Windows.Forms.ProgressBar
    Friend WithEvents ImgStep6ImportContacts As System.Windows.Forms.PictureBox
    Friend WithEvents LblStep6ImportContacts As System.Windows.Forms.Label

End Class
End Namespace
