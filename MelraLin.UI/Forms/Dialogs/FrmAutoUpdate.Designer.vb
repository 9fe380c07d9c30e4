Namespace Forms.Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAutoUpdate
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAutoUpdate))
        Me.GbxMessage = New System.Windows.Forms.GroupBox
        Me.LblUpdatedVersion = New System.Windows.Forms.Label
        Me.LblCurrentVersion = New System.Windows.Forms.Label
        Me.LblMessageUpdatedVersion = New System.Windows.Forms.Label
        Me.LblMessageVersion = New System.Windows.Forms.Label
        Me.LblStaticMessage = New System.Windows.Forms.Label
        Me.GbxChangelog = New System.Windows.Forms.GroupBox
        Me.LstChangelog = New System.Windows.Forms.ListView
        Me.ClnType = New System.Windows.Forms.ColumnHeader
        Me.ClnMessage = New System.Windows.Forms.ColumnHeader
        Me.ImgChanges = New System.Windows.Forms.ImageList(Me.components)
        Me.PrbProgress = New System.Windows.Forms.ProgressBar
        Me.BtnDownloadUpdate = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BgwDownloader = New System.ComponentModel.BackgroundWorker
        Me.LblProgress = New System.Windows.Forms.Label
        Me.PanDonate = New System.Windows.Forms.Panel
        Me.LnkDonate = New System.Windows.Forms.LinkLabel
        Me.LblDonate = New System.Windows.Forms.Label
        Me.PicDonate = New System.Windows.Forms.PictureBox
        Me.GbxMessage.SuspendLayout()
        Me.GbxChangelog.SuspendLayout()
        Me.PanDonate.SuspendLayout()
        CType(Me.PicDonate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbxMessage
        '
        Me.GbxMessage.Controls.Add(Me.LblUpdatedVersion)
        Me.GbxMessage.Controls.Add(Me.LblCurrentVersion)
        Me.GbxMessage.Controls.Add(Me.LblMessageUpdatedVersion)
        Me.GbxMessage.Controls.Add(Me.LblMessageVersion)
        Me.GbxMessage.Controls.Add(Me.LblStaticMessage)
        resources.ApplyResources(Me.GbxMessage, "GbxMessage")
        Me.GbxMessage.Name = "GbxMessage"
        Me.GbxMessage.TabStop = False
        '
        'LblUpdatedVersion
        '
        resources.ApplyResources(Me.LblUpdatedVersion, "LblUpdatedVersion")
        Me.LblUpdatedVersion.Name = "LblUpdatedVersion"
        '
        'LblCurrentVersion
        '
        resources.ApplyResources(Me.LblCurrentVersion, "LblCurrentVersion")
        Me.LblCurrentVersion.Name = "LblCurrentVersion"
        '
        'LblMessageUpdatedVersion
        '
        resources.ApplyResources(Me.LblMessageUpdatedVersion, "LblMessageUpdatedVersion")
        Me.LblMessageUpdatedVersion.Name = "LblMessageUpdatedVersion"
        '
        'LblMessageVersion
        '
        resources.ApplyResources(Me.LblMessageVersion, "LblMessageVersion")
        Me.LblMessageVersion.Name = "LblMessageVersion"
        '
        'LblStaticMessage
        '
        resources.ApplyResources(Me.LblStaticMessage, "LblStaticMessage")
        Me.LblStaticMessage.Name = "LblStaticMessage"
        '
        'GbxChangelog
        '
        Me.GbxChangelog.Controls.Add(Me.LstChangelog)
        resources.ApplyResources(Me.GbxChangelog, "GbxChangelog")
        Me.GbxChangelog.Name = "GbxChangelog"
        Me.GbxChangelog.TabStop = False
        '
        'LstChangelog
        '
        Me.LstChangelog.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ClnType, Me.ClnMessage})
        resources.ApplyResources(Me.LstChangelog, "LstChangelog")
        Me.LstChangelog.FullRowSelect = True
        Me.LstChangelog.GridLines = True
        Me.LstChangelog.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LstChangelog.MultiSelect = False
        Me.LstChangelog.Name = "LstChangelog"
        Me.LstChangelog.SmallImageList = Me.ImgChanges
        Me.LstChangelog.UseCompatibleStateImageBehavior = False
        Me.LstChangelog.View = System.Windows.Forms.View.Details
        '
        'ClnType
        '
        resources.ApplyResources(Me.ClnType, "ClnType")
        '
        'ClnMessage
        '
        resources.ApplyResources(Me.ClnMessage, "ClnMessage")
        '
        'ImgChanges
        '
        Me.ImgChanges.ImageStream = CType(resources.GetObject("ImgChanges.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgChanges.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgChanges.Images.SetKeyName(0, "brick.png")
        Me.ImgChanges.Images.SetKeyName(1, "brick_add.png")
        Me.ImgChanges.Images.SetKeyName(2, "brick_error.png")
        Me.ImgChanges.Images.SetKeyName(3, "brick_edit.png")
        Me.ImgChanges.Images.SetKeyName(4, "brick_delete.png")
        '
        'PrbProgress
        '
        resources.ApplyResources(Me.PrbProgress, "PrbProgress")
        Me.PrbProgress.Name = "PrbProgress"
        '
        'BtnDownloadUpdate
        '
        resources.ApplyResources(Me.BtnDownloadUpdate, "BtnDownloadUpdate")
        Me.BtnDownloadUpdate.Name = "BtnDownloadUpdate"
        Me.BtnDownloadUpdate.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BgwDownloader
        '
        Me.BgwDownloader.WorkerReportsProgress = True
        '
        'LblProgress
        '
        resources.ApplyResources(Me.LblProgress, "LblProgress")
        Me.LblProgress.Name = "LblProgress"
        '
        'PanDonate
        '
        Me.PanDonate.BackColor = System.Drawing.SystemColors.Info
        Me.PanDonate.Controls.Add(Me.LnkDonate)
        Me.PanDonate.Controls.Add(Me.LblDonate)
        Me.PanDonate.Controls.Add(Me.PicDonate)
        resources.ApplyResources(Me.PanDonate, "PanDonate")
        Me.PanDonate.Name = "PanDonate"
        '
        'LnkDonate
        '
        resources.ApplyResources(Me.LnkDonate, "LnkDonate")
        Me.LnkDonate.Name = "LnkDonate"
        Me.LnkDonate.TabStop = True
        '
        'LblDonate
        '
        resources.ApplyResources(Me.LblDonate, "LblDonate")
        Me.LblDonate.Name = "LblDonate"
        '
        'PicDonate
        '
        resources.ApplyResources(Me.PicDonate, "PicDonate")
        Me.PicDonate.Name = "PicDonate"
        Me.PicDonate.TabStop = False
        '
        'FrmAutoUpdate
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanDonate)
        Me.Controls.Add(Me.LblProgress)
        Me.Controls.Add(Me.PrbProgress)
        Me.Controls.Add(Me.BtnDownloadUpdate)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GbxChangelog)
        Me.Controls.Add(Me.GbxMessage)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FrmAutoUpdate"
        Me.GbxMessage.ResumeLayout(False)
        Me.GbxMessage.PerformLayout()
        Me.GbxChangelog.ResumeLayout(False)
        Me.PanDonate.ResumeLayout(False)
        Me.PanDonate.PerformLayout()
        CType(Me.PicDonate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxMessage As System.Windows.Forms.GroupBox
    Friend WithEvents LblUpdatedVersion As System.Windows.Forms.Label
    Friend WithEvents LblCurrentVersion As System.Windows.Forms.Label
    Friend WithEvents LblMessageUpdatedVersion As System.Windows.Forms.Label
    Friend WithEvents LblMessageVersion As System.Windows.Forms.Label
    Friend WithEvents LblStaticMessage As System.Windows.Forms.Label
    Friend WithEvents GbxChangelog As System.Windows.Forms.GroupBox
    Friend WithEvents PrbProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents BtnDownloadUpdate As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents LstChangelog As System.Windows.Forms.ListView
    Friend WithEvents ClnType As System.Windows.Forms.ColumnHeader
    Friend WithEvents ClnMessage As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgChanges As System.Windows.Forms.ImageList
    Friend WithEvents BgwDownloader As System.ComponentModel.BackgroundWorker
    Friend WithEvents LblProgress As System.Windows.Forms.Label
    Friend WithEvents PanDonate As System.Windows.Forms.Panel
    Friend WithEvents PicDonate As System.Windows.Forms.PictureBox
    Friend WithEvents LnkDonate As System.Windows.Forms.LinkLabel
    Friend WithEvents LblDonate As System.Windows.Forms.Label

End Class
End Namespace
