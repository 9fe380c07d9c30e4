<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmError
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmError))
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.LblExplain1 = New System.Windows.Forms.Label()
        Me.LblMessage = New System.Windows.Forms.Label()
        Me.LblExplain2 = New System.Windows.Forms.Label()
        Me.LblExplain4 = New System.Windows.Forms.Label()
        Me.BtnSend = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.LblExplain3 = New System.Windows.Forms.Label()
        Me.TxtStack = New System.Windows.Forms.RichTextBox()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'LblExplain1
        '
        resources.ApplyResources(Me.LblExplain1, "LblExplain1")
        Me.LblExplain1.Name = "LblExplain1"
        '
        'LblMessage
        '
        resources.ApplyResources(Me.LblMessage, "LblMessage")
        Me.LblMessage.Name = "LblMessage"
        '
        'LblExplain2
        '
        resources.ApplyResources(Me.LblExplain2, "LblExplain2")
        Me.LblExplain2.Name = "LblExplain2"
        '
        'LblExplain4
        '
        resources.ApplyResources(Me.LblExplain4, "LblExplain4")
        Me.LblExplain4.Name = "LblExplain4"
        '
        'BtnSend
        '
        resources.ApplyResources(Me.BtnSend, "BtnSend")
        Me.BtnSend.Name = "BtnSend"
        Me.BtnSend.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        resources.ApplyResources(Me.BtnOk, "BtnOk")
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'LblExplain3
        '
        resources.ApplyResources(Me.LblExplain3, "LblExplain3")
        Me.LblExplain3.Name = "LblExplain3"
        '
        'TxtStack
        '
        resources.ApplyResources(Me.TxtStack, "TxtStack")
        Me.TxtStack.Name = "TxtStack"
        Me.TxtStack.ReadOnly = True
        '
        'FrmError
        '
        Me.AcceptButton = Me.BtnOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TxtStack)
        Me.Controls.Add(Me.LblExplain3)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnSend)
        Me.Controls.Add(Me.LblExplain4)
        Me.Controls.Add(Me.LblExplain2)
        Me.Controls.Add(Me.LblMessage)
        Me.Controls.Add(Me.LblExplain1)
        Me.Controls.Add(Me.PicImage)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmError"
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents LblExplain1 As System.Windows.Forms.Label
    Friend WithEvents LblMessage As System.Windows.Forms.Label
    Friend WithEvents LblExplain2 As System.Windows.Forms.Label
    Friend WithEvents LblExplain4 As System.Windows.Forms.Label
    Friend WithEvents BtnSend As System.Windows.Forms.Button
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents LblExplain3 As System.Windows.Forms.Label
    Friend WithEvents TxtStack As System.Windows.Forms.RichTextBox
End Class
