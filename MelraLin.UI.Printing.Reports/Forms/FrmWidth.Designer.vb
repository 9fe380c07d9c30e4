Namespace Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWidth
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWidth))
        Me.TlpLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.LblMinWidth = New System.Windows.Forms.Label()
        Me.LblWidth = New System.Windows.Forms.Label()
        Me.NupWidth = New System.Windows.Forms.NumericUpDown()
        Me.TxtMinWidth = New System.Windows.Forms.TextBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.TlpLayout.SuspendLayout()
        CType(Me.NupWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TlpLayout
        '
        resources.ApplyResources(Me.TlpLayout, "TlpLayout")
        Me.TlpLayout.Controls.Add(Me.LblMinWidth, 0, 1)
        Me.TlpLayout.Controls.Add(Me.LblWidth, 0, 0)
        Me.TlpLayout.Controls.Add(Me.NupWidth, 1, 0)
        Me.TlpLayout.Controls.Add(Me.TxtMinWidth, 1, 1)
        Me.TlpLayout.Name = "TlpLayout"
        '
        'LblMinWidth
        '
        resources.ApplyResources(Me.LblMinWidth, "LblMinWidth")
        Me.LblMinWidth.Name = "LblMinWidth"
        '
        'LblWidth
        '
        resources.ApplyResources(Me.LblWidth, "LblWidth")
        Me.LblWidth.Name = "LblWidth"
        '
        'NupWidth
        '
        resources.ApplyResources(Me.NupWidth, "NupWidth")
        Me.NupWidth.Name = "NupWidth"
        '
        'TxtMinWidth
        '
        resources.ApplyResources(Me.TxtMinWidth, "TxtMinWidth")
        Me.TxtMinWidth.Name = "TxtMinWidth"
        Me.TxtMinWidth.ReadOnly = True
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
        'FrmWidth
        '
        Me.AcceptButton = Me.BtnOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.TlpLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmWidth"
        Me.TlpLayout.ResumeLayout(False)
        Me.TlpLayout.PerformLayout()
        CType(Me.NupWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TlpLayout As TableLayoutPanel
    Friend WithEvents LblMinWidth As Label
    Friend WithEvents LblWidth As Label
    Friend WithEvents NupWidth As NumericUpDown
    Friend WithEvents TxtMinWidth As TextBox
    Friend WithEvents BtnCancel As Button
    Friend WithEvents BtnOk As Button
End Class
End Namespace
