Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFieldsCompany
    Inherits FrmFieldsCompanyNonVisual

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFieldsCompany))
        Me.ChkCompanyEmail = New System.Windows.Forms.CheckBox()
        Me.ChkCompanyAddress = New System.Windows.Forms.CheckBox()
        Me.ChkCompany = New System.Windows.Forms.CheckBox()
        Me.GbxQuickSelections.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbxQuickSelections
        '
        resources.ApplyResources(Me.GbxQuickSelections, "GbxQuickSelections")
        Me.GbxQuickSelections.Controls.Add(Me.ChkCompany)
        Me.GbxQuickSelections.Controls.Add(Me.ChkCompanyAddress)
        Me.GbxQuickSelections.Controls.Add(Me.ChkCompanyEmail)
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        '
        'ChkCompanyEmail
        '
        resources.ApplyResources(Me.ChkCompanyEmail, "ChkCompanyEmail")
        Me.ChkCompanyEmail.Name = "ChkCompanyEmail"
        Me.ChkCompanyEmail.UseVisualStyleBackColor = True
        '
        'ChkCompanyAddress
        '
        resources.ApplyResources(Me.ChkCompanyAddress, "ChkCompanyAddress")
        Me.ChkCompanyAddress.Name = "ChkCompanyAddress"
        Me.ChkCompanyAddress.UseVisualStyleBackColor = True
        '
        'ChkCompany
        '
        resources.ApplyResources(Me.ChkCompany, "ChkCompany")
        Me.ChkCompany.Checked = True
        Me.ChkCompany.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCompany.Name = "ChkCompany"
        Me.ChkCompany.UseVisualStyleBackColor = True
        '
        'FrmFieldsCompany
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmFieldsCompany"
        Me.GbxQuickSelections.ResumeLayout(False)
        Me.GbxQuickSelections.PerformLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ChkCompanyEmail As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCompanyAddress As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCompany As System.Windows.Forms.CheckBox
End Class
End Namespace
