' Draws a property-grid value as a check box: painting is enabled for every context, and
' PaintValue draws Checked when the value converts to True, otherwise Normal.
Imports System.Drawing.Design
Imports System.Windows.Forms

Namespace Controls
Public Class CheckBoxInPropertyGridEditor : Inherits UITypeEditor

    Public Overrides Function GetPaintValueSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Sub PaintValue(ByVal e As System.Drawing.Design.PaintValueEventArgs)
        ControlPaint.DrawCheckBox(e.Graphics, e.Bounds, IIf(CBool(e.Value), ButtonState.Checked, ButtonState.Normal))
    End Sub

End Class
End Namespace
