<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSettings
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSettings))
        Me.PicImport = New System.Windows.Forms.PictureBox()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.LblDelimiter = New System.Windows.Forms.Label()
        Me.TxtDelimiter = New System.Windows.Forms.TextBox()
        Me.LblEncoding = New System.Windows.Forms.Label()
        Me.CmbEncoding = New System.Windows.Forms.ComboBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        CType(Me.PicImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicImport
        '
        resources.ApplyResources(Me.PicImport, "PicImport")
        Me.PicImport.Name = "PicImport"
        Me.PicImport.TabStop = False
        '
        'LblDescription
        '
        resources.ApplyResources(Me.LblDescription, "LblDescription")
        Me.LblDescription.Name = "LblDescription"
        '
        'LblDelimiter
        '
        resources.ApplyResources(Me.LblDelimiter, "LblDelimiter")
        Me.LblDelimiter.Name = "LblDelimiter"
        '
        'TxtDelimiter
        '
        resources.ApplyResources(Me.TxtDelimiter, "TxtDelimiter")
        Me.TxtDelimiter.Name = "TxtDelimiter"
        '
        'LblEncoding
        '
        resources.ApplyResources(Me.LblEncoding, "LblEncoding")
        Me.LblEncoding.Name = "LblEncoding"
        '
        'CmbEncoding
        '
        resources.ApplyResources(Me.CmbEncoding, "CmbEncoding")
        Me.CmbEncoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEncoding.FormattingEnabled = True
        Me.CmbEncoding.Name = "CmbEncoding"
        '
        'BtnOk
        '
        resources.ApplyResources(Me.BtnOk, "BtnOk")
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FrmSettings
        '
        Me.AcceptButton = Me.BtnOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.CmbEncoding)
        Me.Controls.Add(Me.LblEncoding)
        Me.Controls.Add(Me.TxtDelimiter)
        Me.Controls.Add(Me.LblDelimiter)
        Me.Controls.Add(Me.LblDescription)
        Me.Controls.Add(Me.PicImport)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSettings"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.PicImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicImport As System.Windows.Forms.PictureBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents LblDelimiter As System.Windows.Forms.Label
    Friend WithEvents TxtDelimiter As System.Windows.Forms.TextBox
    Friend WithEvents LblEncoding As System.Windows.Forms.Label
    Friend WithEvents CmbEncoding As System.Windows.Forms.ComboBox
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button

End Class
