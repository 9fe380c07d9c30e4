Namespace UserControls.Search
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompanySearchControl
    Inherits System.Windows.Forms.UserControl

    'Contrôle substituant la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Forms
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Forms
    'Elle peut être modifiée à l'aide du Concepteur Windows Forms.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CompanySearchControl))
        Me.GbxParameters = New System.Windows.Forms.GroupBox()
        Me.TlpParameters = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtBranche = New System.Windows.Forms.TextBox()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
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
        Me.TlpParameters.Controls.Add(Me.TxtBranche, 1, 2)
        Me.TlpParameters.Controls.Add(Me.LblDescription, 0, 2)
        Me.TlpParameters.Controls.Add(Me.TxtName, 1, 0)
        Me.TlpParameters.Controls.Add(Me.LblEmail, 0, 0)
        Me.TlpParameters.Name = "TlpParameters"
        '
        'TxtBranche
        '
        resources.ApplyResources(Me.TxtBranche, "TxtBranche")
        Me.TxtBranche.Name = "TxtBranche"
        '
        'LblDescription
        '
        resources.ApplyResources(Me.LblDescription, "LblDescription")
        Me.LblDescription.Name = "LblDescription"
        '
        'TxtName
        '
        resources.ApplyResources(Me.TxtName, "TxtName")
        Me.TlpParameters.SetColumnSpan(Me.TxtName, 2)
        Me.TxtName.Name = "TxtName"
        '
        'LblEmail
        '
        resources.ApplyResources(Me.LblEmail, "LblEmail")
        Me.LblEmail.Name = "LblEmail"
        '
        'CompanySearchControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxParameters)
        Me.Name = "CompanySearchControl"
        Me.GbxParameters.ResumeLayout(False)
        Me.TlpParameters.ResumeLayout(False)
        Me.TlpParameters.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxParameters As System.Windows.Forms.GroupBox
    Friend WithEvents TlpParameters As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TxtBranche As System.Windows.Forms.TextBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents LblEmail As System.Windows.Forms.Label

End Class
End Namespace
