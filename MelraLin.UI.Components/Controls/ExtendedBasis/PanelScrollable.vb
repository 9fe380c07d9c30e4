' Adds drag-to-pan scrolling to an auto-scrolling panel when EnableScrollingHand is on. A mouse
' press records the press point and suspends layout. Each left-button move shifts the scroll
' offset by the distance from that point. Release restores the cursor and resumes layout. Child
' controls added later get the same three handlers, so dragging over them pans too.
Imports System.Windows.Forms
Imports System.Drawing

Namespace Controls.ExtendedBasis
Public Class PanelScrollable
    Inherits Panel

    'Scrolling by mouse ref: http://www.codeproject.com/KB/vb/Panning_Using_The_Mouse.aspx
    Dim clickPosition As Point
    Dim scrollPosition As Point
    Dim lastPosition As Point

#Region "Properties"
    ''' <summary>
    ''' Off by default, so all three mouse handlers do nothing and the panel acts as a plain
    ''' scrolling panel.
    ''' </summary>
    Private _enableScrollingHand As Boolean = False
    Public Property EnableScrollingHand() As Boolean
        Get
            Return _enableScrollingHand
        End Get
        Set(ByVal value As Boolean)
            _enableScrollingHand = value
        End Set
    End Property
#End Region

    Public Sub New()
        MyBase.New()
        ' AutoScroll must be on for the AutoScrollPosition set in Me_MouseMove to move the view.
        MyBase.AutoScroll = True
    End Sub


    Private Sub Me_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If Me.EnableScrollingHand = True Then
            MyBase.Cursor = Cursors.Hand
            clickPosition.X = e.X
            clickPosition.Y = e.Y
            ' Matched by ResumeLayout in Me_MouseUp.
            MyBase.SuspendLayout()
        End If
    End Sub
    Private Sub Me_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        If Me.EnableScrollingHand = True Then
            MyBase.Cursor = Cursors.Default
            lastPosition.X = MyBase.AutoScrollPosition.X
            lastPosition.Y = MyBase.AutoScrollPosition.Y
            MyBase.ResumeLayout()
        End If
    End Sub
    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If Me.EnableScrollingHand = True And e.Button = System.Windows.Forms.MouseButtons.Left Then
            MyBase.Cursor = Cursors.Hand
            ' Each move event adds the offset from the press point. With scrollPosition 0, press
            ' at 50 and mouse at 40, X becomes 10. A next event at 35 makes it 10 + 15 = 25.
            ' Math.Max keeps it at 0 or above.
            scrollPosition.X = Math.Max(0, scrollPosition.X + clickPosition.X - e.X)
            scrollPosition.Y = Math.Max(0, scrollPosition.Y + clickPosition.Y - e.Y)
            MyBase.AutoScrollPosition = scrollPosition
        End If
    End Sub

    Private Sub PanelScrollable_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles MyBase.ControlAdded
        ' For events raised by a child, e.X and e.Y are in that child's coordinates.
        AddHandler e.Control.MouseDown, New MouseEventHandler(AddressOf Me_MouseDown)
        AddHandler e.Control.MouseUp, New MouseEventHandler(AddressOf Me_MouseUp)
        AddHandler e.Control.MouseMove, New MouseEventHandler(AddressOf Me_MouseMove)
    End Sub

    Private Sub PanelScrollable_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles MyBase.Scroll

    End Sub

End Class

End Namespace
