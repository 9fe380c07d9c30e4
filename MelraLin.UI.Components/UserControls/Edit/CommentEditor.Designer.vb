Namespace UserControls.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommentEditor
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
        Me.TxtComments = New System.Windows.Forms.RichTextBox
        Me.TlbComments = New System.Windows.Forms.ToolStrip
        Me.SuspendLayout()
        '
        'TxtComments
        '
        Me.TxtComments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtComments.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtComments.Location = New System.Drawing.Point(0, 25)
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(554, 254)
        Me.TxtComments.TabIndex = 0
        Me.TxtComments.Text = ""
        '
        'TlbComments
        '
        Me.TlbComments.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TlbComments.Location = New System.Drawing.Point(0, 0)
        Me.TlbComments.Name = "TlbComments"
        Me.TlbComments.Size = New System.Drawing.Size(554, 25)
        Me.TlbComments.TabIndex = 1
        Me.TlbComments.Text = "ToolStrip1"
        '
        'CommentEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TxtComments)
        Me.Controls.Add(Me.TlbComments)
        Me.Name = "CommentEditor"
        Me.Size = New System.Drawing.Size(554, 279)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtComments As System.Windows.Forms.RichTextBox
    Friend WithEvents TlbComments As System.Windows.Forms.ToolStrip

End Class
End Namespace
