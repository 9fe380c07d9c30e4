Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColorPicker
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ColorPicker))
        Me.BtnPickColor = New System.Windows.Forms.Button
        Me.LblColor = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'BtnPickColor
        '
        Me.BtnPickColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPickColor.Image = CType(resources.GetObject("BtnPickColor.Image"), System.Drawing.Image)
        Me.BtnPickColor.Location = New System.Drawing.Point(117, 0)
        Me.BtnPickColor.Name = "BtnPickColor"
        Me.BtnPickColor.Size = New System.Drawing.Size(30, 20)
        Me.BtnPickColor.TabIndex = 4
        Me.BtnPickColor.UseVisualStyleBackColor = True
        '
        'LblColor
        '
        Me.LblColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblColor.Location = New System.Drawing.Point(0, 0)
        Me.LblColor.Name = "LblColor"
        Me.LblColor.Size = New System.Drawing.Size(111, 20)
        Me.LblColor.TabIndex = 3
        '
        'ColorPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnPickColor)
        Me.Controls.Add(Me.LblColor)
        Me.Name = "ColorPicker"
        Me.Size = New System.Drawing.Size(153, 21)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnPickColor As System.Windows.Forms.Button
    Friend WithEvents LblColor As System.Windows.Forms.Label

End Class
End Namespace
