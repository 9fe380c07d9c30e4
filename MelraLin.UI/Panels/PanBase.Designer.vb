Namespace Panels

    Partial Class PanBase

        Private Sub InitializeComponent()
            Me.SuspendLayout()
            '
            'PanBase
            '
            Me.ClientSize = New System.Drawing.Size(292, 272)
            Me.DoubleBuffered = True
            Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Name = "PanBase"
            Me.ResumeLayout(False)

        End Sub
    End Class
End Namespace
