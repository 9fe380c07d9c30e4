Namespace Forms.Dialogs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBulkMail
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBulkMail))
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.PicImage = New System.Windows.Forms.PictureBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.GbxOptions = New System.Windows.Forms.GroupBox()
        Me.RdbDefaultMailTo = New System.Windows.Forms.RadioButton()
        Me.RdbClipboardOnePerLine = New System.Windows.Forms.RadioButton()
        Me.RdbClipboard = New System.Windows.Forms.RadioButton()
        Me.RdbDefaultMailCc = New System.Windows.Forms.RadioButton()
        Me.RdbDefaultMailBcc = New System.Windows.Forms.RadioButton()
        Me.GbxProperties = New System.Windows.Forms.GroupBox()
        Me.LblAddressesPerMail = New System.Windows.Forms.Label()
        Me.NudAddressesPerMail = New System.Windows.Forms.NumericUpDown()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxOptions.SuspendLayout()
        Me.GbxProperties.SuspendLayout()
        CType(Me.NudAddressesPerMail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblDescription
        '
        resources.ApplyResources(Me.LblDescription, "LblDescription")
        Me.LblDescription.Name = "LblDescription"
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        Me.PicImage.Name = "PicImage"
        Me.PicImage.TabStop = False
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        resources.ApplyResources(Me.BtnOk, "BtnOk")
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'GbxOptions
        '
        Me.GbxOptions.Controls.Add(Me.RdbDefaultMailTo)
        Me.GbxOptions.Controls.Add(Me.RdbClipboardOnePerLine)
        Me.GbxOptions.Controls.Add(Me.RdbClipboard)
        Me.GbxOptions.Controls.Add(Me.RdbDefaultMailCc)
        Me.GbxOptions.Controls.Add(Me.RdbDefaultMailBcc)
        resources.ApplyResources(Me.GbxOptions, "GbxOptions")
        Me.GbxOptions.Name = "GbxOptions"
        Me.GbxOptions.TabStop = False
        '
        'RdbDefaultMailTo
        '
        resources.ApplyResources(Me.RdbDefaultMailTo, "RdbDefaultMailTo")
        Me.RdbDefaultMailTo.Name = "RdbDefaultMailTo"
        Me.RdbDefaultMailTo.UseVisualStyleBackColor = True
        '
        'RdbClipboardOnePerLine
        '
        resources.ApplyResources(Me.RdbClipboardOnePerLine, "RdbClipboardOnePerLine")
        Me.RdbClipboardOnePerLine.Name = "RdbClipboardOnePerLine"
        Me.RdbClipboardOnePerLine.UseVisualStyleBackColor = True
        '
        'RdbClipboard
        '
        resources.ApplyResources(Me.RdbClipboard, "RdbClipboard")
        Me.RdbClipboard.Name = "RdbClipboard"
        Me.RdbClipboard.UseVisualStyleBackColor = True
        '
        'RdbDefaultMailCc
        '
        resources.ApplyResources(Me.RdbDefaultMailCc, "RdbDefaultMailCc")
        Me.RdbDefaultMailCc.Name = "RdbDefaultMailCc"
        Me.RdbDefaultMailCc.UseVisualStyleBackColor = True
        '
        'RdbDefaultMailBcc
        '
        resources.ApplyResources(Me.RdbDefaultMailBcc, "RdbDefaultMailBcc")
        Me.RdbDefaultMailBcc.Checked = True
        Me.RdbDefaultMailBcc.Name = "RdbDefaultMailBcc"
        Me.RdbDefaultMailBcc.TabStop = True
        Me.RdbDefaultMailBcc.UseVisualStyleBackColor = True
        '
        'GbxProperties
        '
        Me.GbxProperties.Controls.Add(Me.LblAddressesPerMail)
        Me.GbxProperties.Controls.Add(Me.NudAddressesPerMail)
        resources.ApplyResources(Me.GbxProperties, "GbxProperties")
        Me.GbxProperties.Name = "GbxProperties"
        Me.GbxProperties.TabStop = False
        '
        'LblAddressesPerMail
        '
        resources.ApplyResources(Me.LblAddressesPerMail, "LblAddressesPerMail")
        Me.LblAddressesPerMail.Name = "LblAddressesPerMail"
        '
        'NudAddressesPerMail
        '
        resources.ApplyResources(Me.NudAddressesPerMail, "NudAddressesPerMail")
        Me.NudAddressesPerMail.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NudAddressesPerMail.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudAddressesPerMail.Name = "NudAddressesPerMail"
        Me.NudAddressesPerMail.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'FrmBulkMail
        '
        Me.AcceptButton = Me.BtnOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.Controls.Add(Me.GbxProperties)
        Me.Controls.Add(Me.GbxOptions)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.PicImage)
        Me.Controls.Add(Me.LblDescription)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBulkMail"
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxOptions.ResumeLayout(False)
        Me.GbxOptions.PerformLayout()
        Me.GbxProperties.ResumeLayout(False)
        Me.GbxProperties.PerformLayout()
        CType(Me.NudAddressesPerMail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Private WithEvents PicImage As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents GbxOptions As System.Windows.Forms.GroupBox
    Friend WithEvents RdbDefaultMailTo As System.Windows.Forms.RadioButton
    Friend WithEvents RdbClipboardOnePerLine As System.Windows.Forms.RadioButton
    Friend WithEvents RdbClipboard As System.Windows.Forms.RadioButton
    Friend WithEvents RdbDefaultMailCc As System.Windows.Forms.RadioButton
    Friend WithEvents RdbDefaultMailBcc As System.Windows.Forms.RadioButton
    Friend WithEvents GbxProperties As System.Windows.Forms.GroupBox
    Friend WithEvents LblAddressesPerMail As System.Windows.Forms.Label
    Friend WithEvents NudAddressesPerMail As System.Windows.Forms.NumericUpDown
End Class
End Namespace
