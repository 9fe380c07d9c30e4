Namespace UserControls.Search
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContactSearchControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ContactSearchControl))
        Me.GbxParameters = New System.Windows.Forms.GroupBox()
        Me.TlpParameters = New System.Windows.Forms.TableLayoutPanel()
        Me.LblLastname = New System.Windows.Forms.Label()
        Me.TxtMiddlename = New System.Windows.Forms.TextBox()
        Me.LblMiddlename = New System.Windows.Forms.Label()
        Me.TxtFirstname = New System.Windows.Forms.TextBox()
        Me.LblFirstname = New System.Windows.Forms.Label()
        Me.Txtlastname = New System.Windows.Forms.TextBox()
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
        Me.TlpParameters.Controls.Add(Me.LblLastname, 0, 5)
        Me.TlpParameters.Controls.Add(Me.TxtMiddlename, 1, 2)
        Me.TlpParameters.Controls.Add(Me.LblMiddlename, 0, 2)
        Me.TlpParameters.Controls.Add(Me.TxtFirstname, 1, 0)
        Me.TlpParameters.Controls.Add(Me.LblFirstname, 0, 0)
        Me.TlpParameters.Controls.Add(Me.Txtlastname, 1, 5)
        Me.TlpParameters.Name = "TlpParameters"
        '
        'LblLastname
        '
        resources.ApplyResources(Me.LblLastname, "LblLastname")
        Me.LblLastname.Name = "LblLastname"
        '
        'TxtMiddlename
        '
        resources.ApplyResources(Me.TxtMiddlename, "TxtMiddlename")
        Me.TxtMiddlename.Name = "TxtMiddlename"
        '
        'LblMiddlename
        '
        resources.ApplyResources(Me.LblMiddlename, "LblMiddlename")
        Me.LblMiddlename.Name = "LblMiddlename"
        '
        'TxtFirstname
        '
        resources.ApplyResources(Me.TxtFirstname, "TxtFirstname")
        Me.TlpParameters.SetColumnSpan(Me.TxtFirstname, 2)
        Me.TxtFirstname.Name = "TxtFirstname"
        '
        'LblFirstname
        '
        resources.ApplyResources(Me.LblFirstname, "LblFirstname")
        Me.LblFirstname.Name = "LblFirstname"
        '
        'Txtlastname
        '
        resources.ApplyResources(Me.Txtlastname, "Txtlastname")
        Me.TlpParameters.SetColumnSpan(Me.Txtlastname, 2)
        Me.Txtlastname.Name = "Txtlastname"
        '
        'ContactSearchControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GbxParameters)
        Me.Name = "ContactSearchControl"
        Me.GbxParameters.ResumeLayout(False)
        Me.TlpParameters.ResumeLayout(False)
        Me.TlpParameters.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbxParameters As System.Windows.Forms.GroupBox
    Friend WithEvents TlpParameters As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TxtMiddlename As System.Windows.Forms.TextBox
    Friend WithEvents LblMiddlename As System.Windows.Forms.Label
    Friend WithEvents TxtFirstname As System.Windows.Forms.TextBox
    Friend WithEvents LblFirstname As System.Windows.Forms.Label
    Friend WithEvents LblLastname As System.Windows.Forms.Label
    Friend WithEvents Txtlastname As System.Windows.Forms.TextBox

End Class
End Namespace
