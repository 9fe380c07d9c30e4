Namespace UserControls.Search
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailSearchControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmailSearchControl))
        Me.GbxParameters = New System.Windows.Forms.GroupBox()
        Me.TlpParameters = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.GbxParameters.SuspendLayout()
        Me.TlpParameters.SuspendLayout()
        Me.SuspendLayout()
        '
        'GbxParameters
        '
        resources.ApplyResources(Me.GbxParameters, "GbxParameters")
        Me.GbxParameters.Controls.Add(Me.TlpParameters)
        Me.GbxParameters.Name = "GbxParameters"
        Me.GbxParameters.TabStop = False
        '
        'TlpParameters
        '
        resources.ApplyResources(Me.TlpParameters, "TlpParameters")
        Me.TlpParameters.Controls.Add(Me.TxtDescription, 1, 2)
        Me.TlpParameters.Controls.Add(Me.LblDescription, 0, 2)
        Me.TlpParameters.Controls.Add(Me.TxtEmail, 1, 0)
        Me.TlpParameters.Controls.Add(Me.LblEmail, 0, 0)
        Me.TlpParameters.Name = "TlpParameters"
        '
        'TxtDescription
        '
        resources.ApplyResources(Me.TxtDescription, "TxtDescription")
        Me.TlpParameters.SetColumnSpan(Me.TxtDescription, 2)
        Me.TxtDescription.Name = "TxtDescription"
        '
        'LblDescription
        '
        resources.ApplyResources(Me.LblDescription, "LblDescription")
        Me.LblDescription.Name = "LblDescription"
        '
        'TxtEmail
        '
        resources.ApplyResources(Me.TxtEmail, "TxtEmail")
        Me.TxtEmail.Name = "TxtEmail"
        '
        'LblEmail
        '
        resources.ApplyResources(Me.LblEmail, "LblEmail")
        Me.LblEmail.Name = "LblEmail"
        '
        'EmailSearchControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxParameters)
        Me.Name = "EmailSearchControl"
        Me.GbxParameters.ResumeLayout(False)
        Me.TlpParameters.ResumeLayout(False)
        Me.TlpParameters.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxParameters As System.Windows.Forms.GroupBox
    Friend WithEvents TlpParameters As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TxtDescription As System.Windows.Forms.TextBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents LblEmail As System.Windows.Forms.Label

End Class
End Namespace
