Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PicturePictureEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PicturePictureEditor))
        Me.GbxPreview = New System.Windows.Forms.GroupBox()
        Me.PicPreview = New MelraLin.UI.Components.Controls.ExtendedBasis.PictureBoxAutoSize()
        Me.GbxPicture = New System.Windows.Forms.GroupBox()
        Me.TlpPicture = New System.Windows.Forms.TableLayoutPanel()
        Me.LblFile = New System.Windows.Forms.Label()
        Me.LblFilename = New System.Windows.Forms.Label()
        Me.LblExtension = New System.Windows.Forms.Label()
        Me.LblSize = New System.Windows.Forms.Label()
        Me.TxtFilename = New System.Windows.Forms.TextBox()
        Me.TxtExtension = New System.Windows.Forms.TextBox()
        Me.TxtSize = New System.Windows.Forms.TextBox()
        Me.PicWarning = New System.Windows.Forms.PictureBox()
        Me.GbxSep1 = New System.Windows.Forms.GroupBox()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.BtnFromClipBoard = New System.Windows.Forms.Button()
        Me.TotTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.GbxPreview.SuspendLayout()
        CType(Me.PicPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxPicture.SuspendLayout()
        Me.TlpPicture.SuspendLayout()
        CType(Me.PicWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbxPreview
        '
        resources.ApplyResources(Me.GbxPreview, "GbxPreview")
        Me.GbxPreview.Controls.Add(Me.PicPreview)
        Me.GbxPreview.Name = "GbxPreview"
        Me.GbxPreview.TabStop = False
        Me.TotTips.SetToolTip(Me.GbxPreview, resources.GetString("GbxPreview.ToolTip"))
        '
        'PicPreview
        '
        resources.ApplyResources(Me.PicPreview, "PicPreview")
        Me.PicPreview.Name = "PicPreview"
        Me.PicPreview.TabStop = False
        Me.TotTips.SetToolTip(Me.PicPreview, resources.GetString("PicPreview.ToolTip"))
        '
        'GbxPicture
        '
        resources.ApplyResources(Me.GbxPicture, "GbxPicture")
        Me.GbxPicture.Controls.Add(Me.TlpPicture)
        Me.GbxPicture.Name = "GbxPicture"
        Me.GbxPicture.TabStop = False
        Me.TotTips.SetToolTip(Me.GbxPicture, resources.GetString("GbxPicture.ToolTip"))
        '
        'TlpPicture
        '
        resources.ApplyResources(Me.TlpPicture, "TlpPicture")
        Me.TlpPicture.Controls.Add(Me.LblFile, 0, 0)
        Me.TlpPicture.Controls.Add(Me.LblFilename, 0, 3)
        Me.TlpPicture.Controls.Add(Me.LblExtension, 0, 5)
        Me.TlpPicture.Controls.Add(Me.LblSize, 0, 6)
        Me.TlpPicture.Controls.Add(Me.TxtFilename, 1, 3)
        Me.TlpPicture.Controls.Add(Me.TxtExtension, 1, 5)
        Me.TlpPicture.Controls.Add(Me.TxtSize, 1, 6)
        Me.TlpPicture.Controls.Add(Me.PicWarning, 3, 6)
        Me.TlpPicture.Controls.Add(Me.GbxSep1, 0, 1)
        Me.TlpPicture.Controls.Add(Me.BtnBrowse, 1, 0)
        Me.TlpPicture.Controls.Add(Me.BtnFromClipBoard, 2, 0)
        Me.TlpPicture.Name = "TlpPicture"
        Me.TotTips.SetToolTip(Me.TlpPicture, resources.GetString("TlpPicture.ToolTip"))
        '
        'LblFile
        '
        resources.ApplyResources(Me.LblFile, "LblFile")
        Me.LblFile.Name = "LblFile"
        Me.TotTips.SetToolTip(Me.LblFile, resources.GetString("LblFile.ToolTip"))
        '
        'LblFilename
        '
        resources.ApplyResources(Me.LblFilename, "LblFilename")
        Me.LblFilename.Name = "LblFilename"
        Me.TotTips.SetToolTip(Me.LblFilename, resources.GetString("LblFilename.ToolTip"))
        '
        'LblExtension
        '
        resources.ApplyResources(Me.LblExtension, "LblExtension")
        Me.LblExtension.Name = "LblExtension"
        Me.TotTips.SetToolTip(Me.LblExtension, resources.GetString("LblExtension.ToolTip"))
        '
        'LblSize
        '
        resources.ApplyResources(Me.LblSize, "LblSize")
        Me.LblSize.Name = "LblSize"
        Me.TotTips.SetToolTip(Me.LblSize, resources.GetString("LblSize.ToolTip"))
        '
        'TxtFilename
        '
        resources.ApplyResources(Me.TxtFilename, "TxtFilename")
        Me.TlpPicture.SetColumnSpan(Me.TxtFilename, 2)
        Me.TxtFilename.Name = "TxtFilename"
        Me.TxtFilename.ReadOnly = True
        Me.TotTips.SetToolTip(Me.TxtFilename, resources.GetString("TxtFilename.ToolTip"))
        '
        'TxtExtension
        '
        resources.ApplyResources(Me.TxtExtension, "TxtExtension")
        Me.TlpPicture.SetColumnSpan(Me.TxtExtension, 2)
        Me.TxtExtension.Name = "TxtExtension"
        Me.TxtExtension.ReadOnly = True
        Me.TotTips.SetToolTip(Me.TxtExtension, resources.GetString("TxtExtension.ToolTip"))
        '
        'TxtSize
        '
        resources.ApplyResources(Me.TxtSize, "TxtSize")
        Me.TlpPicture.SetColumnSpan(Me.TxtSize, 2)
        Me.TxtSize.Name = "TxtSize"
        Me.TxtSize.ReadOnly = True
        Me.TotTips.SetToolTip(Me.TxtSize, resources.GetString("TxtSize.ToolTip"))
        '
        'PicWarning
        '
        resources.ApplyResources(Me.PicWarning, "PicWarning")
        Me.PicWarning.Name = "PicWarning"
        Me.PicWarning.TabStop = False
        Me.TotTips.SetToolTip(Me.PicWarning, resources.GetString("PicWarning.ToolTip"))
        '
        'GbxSep1
        '
        resources.ApplyResources(Me.GbxSep1, "GbxSep1")
        Me.TlpPicture.SetColumnSpan(Me.GbxSep1, 5)
        Me.GbxSep1.Name = "GbxSep1"
        Me.GbxSep1.TabStop = False
        Me.TotTips.SetToolTip(Me.GbxSep1, resources.GetString("GbxSep1.ToolTip"))
        '
        'BtnBrowse
        '
        resources.ApplyResources(Me.BtnBrowse, "BtnBrowse")
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.TotTips.SetToolTip(Me.BtnBrowse, resources.GetString("BtnBrowse.ToolTip"))
        Me.BtnBrowse.UseVisualStyleBackColor = True
        '
        'BtnFromClipBoard
        '
        resources.ApplyResources(Me.BtnFromClipBoard, "BtnFromClipBoard")
        Me.BtnFromClipBoard.Name = "BtnFromClipBoard"
        Me.TotTips.SetToolTip(Me.BtnFromClipBoard, resources.GetString("BtnFromClipBoard.ToolTip"))
        Me.BtnFromClipBoard.UseVisualStyleBackColor = True
        '
        'PicturePictureEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxPicture)
        Me.Controls.Add(Me.GbxPreview)
        Me.Name = "PicturePictureEditor"
        Me.TotTips.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.GbxPreview.ResumeLayout(False)
        Me.GbxPreview.PerformLayout()
        CType(Me.PicPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxPicture.ResumeLayout(False)
        Me.TlpPicture.ResumeLayout(False)
        Me.TlpPicture.PerformLayout()
        CType(Me.PicWarning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxPreview As System.Windows.Forms.GroupBox
    Friend WithEvents GbxPicture As System.Windows.Forms.GroupBox
    Friend WithEvents TlpPicture As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblFile As System.Windows.Forms.Label
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents LblExtension As System.Windows.Forms.Label
    Friend WithEvents LblSize As System.Windows.Forms.Label
    Friend WithEvents TxtExtension As System.Windows.Forms.TextBox
    Friend WithEvents TxtSize As System.Windows.Forms.TextBox
    Friend WithEvents PicWarning As System.Windows.Forms.PictureBox
    Friend WithEvents GbxSep1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblFilename As System.Windows.Forms.Label
    Friend WithEvents TxtFilename As System.Windows.Forms.TextBox
    Friend WithEvents PicPreview As MelraLin.UI.Components.Controls.ExtendedBasis.PictureBoxAutoSize
    Friend WithEvents TotTips As System.Windows.Forms.ToolTip
    Friend WithEvents BtnFromClipBoard As System.Windows.Forms.Button

End Class
End Namespace
