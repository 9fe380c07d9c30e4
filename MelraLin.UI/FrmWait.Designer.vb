<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWait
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWait))
        Me.PrbWait = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'PrbWait
        '
        resources.ApplyResources(Me.PrbWait, "PrbWait")
        Me.PrbWait.Name = "PrbWait"
        Me.PrbWait.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'FrmWait
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PrbWait)
        Me.MaximizeBox = False
        Me.Name = "FrmWait"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PrbWait As System.Windows.Forms.ProgressBar
End Class
