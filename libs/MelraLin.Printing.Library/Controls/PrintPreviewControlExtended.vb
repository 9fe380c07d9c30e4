Namespace Controls
    ''' <summary>
    ''' The print preview of the designers. Once it has the focus the mouse wheel turns the pages,
    ''' and with Ctrl held it zooms.
    ''' </summary>
    Public Class PrintPreviewControlExtended
        Inherits PrintPreviewControl

        Private Const ZOOM_STEP As Double = 1.25

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                Me.AutoZoom = False
                Me.Zoom = If(e.Delta > 0, Me.Zoom * ZOOM_STEP, Me.Zoom / ZOOM_STEP)
            ElseIf e.Delta < 0 Then
                Me.StartPage += 1
            ElseIf Me.StartPage > 0 Then
                Me.StartPage -= 1
            End If
        End Sub

    End Class
End Namespace
