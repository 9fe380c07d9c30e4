Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFieldsContact
    Inherits FrmFieldsContactNonVisual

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFieldsContact))
        Me.ChkContactJobCompanyEmail = New System.Windows.Forms.CheckBox()
        Me.ChkContactJobCompany = New System.Windows.Forms.CheckBox()
        Me.ChkContactJobEmail = New System.Windows.Forms.CheckBox()
        Me.ChkContactJob = New System.Windows.Forms.CheckBox()
        Me.ChkContactEmail = New System.Windows.Forms.CheckBox()
        Me.ChkContactJobCompanyAddress = New System.Windows.Forms.CheckBox()
        Me.ChkContactAddress = New System.Windows.Forms.CheckBox()
        Me.ChkContact = New System.Windows.Forms.CheckBox()
        Me.GbxQuickSelections.SuspendLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbxQuickSelections
        '
        Me.GbxQuickSelections.Controls.Add(Me.ChkContact)
        Me.GbxQuickSelections.Controls.Add(Me.ChkContactAddress)
        Me.GbxQuickSelections.Controls.Add(Me.ChkContactEmail)
        Me.GbxQuickSelections.Controls.Add(Me.ChkContactJob)
        Me.GbxQuickSelections.Controls.Add(Me.ChkContactJobCompany)
        Me.GbxQuickSelections.Controls.Add(Me.ChkContactJobCompanyAddress)
        Me.GbxQuickSelections.Controls.Add(Me.ChkContactJobCompanyEmail)
        Me.GbxQuickSelections.Controls.Add(Me.ChkContactJobEmail)
        '
        'PicImage
        '
        resources.ApplyResources(Me.PicImage, "PicImage")
        '
        'ChkContactJobCompanyEmail
        '
        resources.ApplyResources(Me.ChkContactJobCompanyEmail, "ChkContactJobCompanyEmail")
        Me.ChkContactJobCompanyEmail.Name = "ChkContactJobCompanyEmail"
        Me.ChkContactJobCompanyEmail.UseVisualStyleBackColor = True
        '
        'ChkContactJobCompany
        '
        resources.ApplyResources(Me.ChkContactJobCompany, "ChkContactJobCompany")
        Me.ChkContactJobCompany.Name = "ChkContactJobCompany"
        Me.ChkContactJobCompany.UseVisualStyleBackColor = True
        '
        'ChkContactJobEmail
        '
        resources.ApplyResources(Me.ChkContactJobEmail, "ChkContactJobEmail")
        Me.ChkContactJobEmail.Name = "ChkContactJobEmail"
        Me.ChkContactJobEmail.UseVisualStyleBackColor = True
        '
        'ChkContactJob
        '
        resources.ApplyResources(Me.ChkContactJob, "ChkContactJob")
        Me.ChkContactJob.Name = "ChkContactJob"
        Me.ChkContactJob.UseVisualStyleBackColor = True
        '
        'ChkContactEmail
        '
        resources.ApplyResources(Me.ChkContactEmail, "ChkContactEmail")
        Me.ChkContactEmail.Name = "ChkContactEmail"
        Me.ChkContactEmail.UseVisualStyleBackColor = True
        '
        'ChkContactJobCompanyAddress
        '
        resources.ApplyResources(Me.ChkContactJobCompanyAddress, "ChkContactJobCompanyAddress")
        Me.ChkContactJobCompanyAddress.Name = "ChkContactJobCompanyAddress"
        Me.ChkContactJobCompanyAddress.UseVisualStyleBackColor = True
        '
        'ChkContactAddress
        '
        resources.ApplyResources(Me.ChkContactAddress, "ChkContactAddress")
        Me.ChkContactAddress.Name = "ChkContactAddress"
        Me.ChkContactAddress.UseVisualStyleBackColor = True
        '
        'ChkContact
        '
        resources.ApplyResources(Me.ChkContact, "ChkContact")
        Me.ChkContact.Name = "ChkContact"
        Me.ChkContact.UseVisualStyleBackColor = True
        '
        'FrmFieldsContact
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "FrmFieldsContact"
        Me.GbxQuickSelections.ResumeLayout(False)
        Me.GbxQuickSelections.PerformLayout()
        CType(Me.PicImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ChkContactJobCompanyEmail As System.Windows.Forms.CheckBox
    Friend WithEvents ChkContactJobCompany As System.Windows.Forms.CheckBox
    Friend WithEvents ChkContactJobEmail As System.Windows.Forms.CheckBox
    Friend WithEvents ChkContactJob As System.Windows.Forms.CheckBox
    Friend WithEvents ChkContactEmail As System.Windows.Forms.CheckBox
    Friend WithEvents ChkContactJobCompanyAddress As System.Windows.Forms.CheckBox
    Friend WithEvents ChkContactAddress As System.Windows.Forms.CheckBox
    Friend WithEvents ChkContact As System.Windows.Forms.CheckBox

End Class
End Namespace
