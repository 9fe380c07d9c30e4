' Stands in for a DockPanelSuite theme package (the VS2005/VS2012/VS2015 themes are not served).
' DockPanel.Theme must be set before any DockContent is shown. PlainTheme draws pane tabs,
' captions and auto-hide tabs plainly, in the colours and fonts of the DockPanelSkin it is given
' (DockPanel.Skin can no longer be set: FrmMain's designer skin goes to the constructor instead).
Imports System.Drawing.Drawing2D
Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Builds a dock theme whose one private Factory supplies the pane strips, captions, auto-hide
''' strip and window, dock windows and splitters that the panel asks for, and returns Nothing for
''' all four indicator and outline requests. The drawing classes do not keep the skin themselves:
''' they read gradients and fonts back through DockPanel.Theme.Skin each time they build or paint,
''' so the constructor's skin takes effect only once this theme is assigned to the panel. Tab
''' rectangles are worked out again from the tab text on every hit test, bounds query and paint, not
''' cached. The shared TabWidth, Fill and DrawCross helpers give tabs, captions and auto-hide tabs
''' the same sizing and look.
''' </summary>
Public Class PlainTheme
    Inherits ThemeBase

    Public Sub New()
        Me.New(New DockPanelSkin)
    End Sub

    Public Sub New(skin As DockPanelSkin)
        Me.Skin = skin
        Measures.SplitterSize = 4
        Measures.AutoHideSplitterSize = 4
        Dim f As New Factory
        With Extender
            .DockPaneStripFactory = f
            .DockPaneCaptionFactory = f
            .AutoHideStripFactory = f
            .AutoHideWindowFactory = f
            .DockWindowFactory = f
            .DockPaneSplitterControlFactory = f
            .WindowSplitterControlFactory = f
            .DockIndicatorFactory = f
            .DockOutlineFactory = f
            .PaneIndicatorFactory = f
            .PanelIndicatorFactory = f
        End With
    End Sub

    ' Drag-and-drop docking (indicators, outline) is not offered: AllowEndUserDocking stays False.
    Private Class Factory
        Implements DockPanelExtender.IDockPaneStripFactory, DockPanelExtender.IDockPaneCaptionFactory,
            DockPanelExtender.IAutoHideStripFactory, DockPanelExtender.IAutoHideWindowFactory,
            DockPanelExtender.IDockWindowFactory, DockPanelExtender.IDockPaneSplitterControlFactory,
            DockPanelExtender.IWindowSplitterControlFactory, DockPanelExtender.IDockIndicatorFactory,
            DockPanelExtender.IDockOutlineFactory, DockPanelExtender.IPaneIndicatorFactory,
            DockPanelExtender.IPanelIndicatorFactory

        Public Function CreateDockPaneStrip(pane As DockPane) As DockPaneStripBase Implements DockPanelExtender.IDockPaneStripFactory.CreateDockPaneStrip
            Return New PlainStrip(pane)
        End Function
        Public Function CreateDockPaneCaption(pane As DockPane) As DockPaneCaptionBase Implements DockPanelExtender.IDockPaneCaptionFactory.CreateDockPaneCaption
            Return New PlainCaption(pane)
        End Function
        Public Function CreateAutoHideStrip(panel As DockPanel) As AutoHideStripBase Implements DockPanelExtender.IAutoHideStripFactory.CreateAutoHideStrip
            Return New PlainAutoHideStrip(panel)
        End Function
        Public Function CreateAutoHideWindow(panel As DockPanel) As DockPanel.AutoHideWindowControl Implements DockPanelExtender.IAutoHideWindowFactory.CreateAutoHideWindow
            Return New PlainAutoHideWindow(panel)
        End Function
        Public Function CreateDockWindow(dockPanel As DockPanel, dockState As DockState) As DockWindow Implements DockPanelExtender.IDockWindowFactory.CreateDockWindow
            Return New PlainDockWindow(dockPanel, dockState)
        End Function
        Public Function CreatePaneSplitter(pane As DockPane) As DockPane.SplitterControlBase Implements DockPanelExtender.IDockPaneSplitterControlFactory.CreateSplitterControl
            Return New DockPane.SplitterControlBase(pane)
        End Function
        Public Function CreateWindowSplitter(host As ISplitterHost) As SplitterBase Implements DockPanelExtender.IWindowSplitterControlFactory.CreateSplitterControl
            Return New PlainSplitter(host)
        End Function
        Public Function CreateDockIndicator(handler As DockPanel.DockDragHandler) As DockPanel.DockDragHandler.DockIndicator Implements DockPanelExtender.IDockIndicatorFactory.CreateDockIndicator
            Return Nothing
        End Function
        Public Function CreateDockOutline() As DockOutlineBase Implements DockPanelExtender.IDockOutlineFactory.CreateDockOutline
            Return Nothing
        End Function
        Public Function CreatePaneIndicator(theme As ThemeBase) As DockPanel.IPaneIndicator Implements DockPanelExtender.IPaneIndicatorFactory.CreatePaneIndicator
            Return Nothing
        End Function
        Public Function CreatePanelIndicator(style As DockStyle, theme As ThemeBase) As DockPanel.IPanelIndicator Implements DockPanelExtender.IPanelIndicatorFactory.CreatePanelIndicator
            Return Nothing
        End Function
    End Class

    Private Shared Function TabWidth(text As String, font As Font) As Integer
        Return TextRenderer.MeasureText(If(text, ""), font).Width + 16
    End Function

    Private Shared Sub Fill(g As Graphics, r As Rectangle, gradient As DockPanelGradient)
        If r.Width <= 0 OrElse r.Height <= 0 Then Return
        Using b As New LinearGradientBrush(r, gradient.StartColor, gradient.EndColor, gradient.LinearGradientMode)
            g.FillRectangle(b, r)
        End Using
    End Sub

    ' Tabs of a pane: documents along the top, tool windows along the bottom (only with two or more).
    Private Class PlainStrip
        Inherits DockPaneStripBase

        Public Sub New(pane As DockPane)
            MyBase.New(pane)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            Font = If(pane.DockPanel.Theme.Skin.DockPaneStripSkin.TextFont, Font)
        End Sub

        Private ReadOnly Property Colors As DockPaneStripGradient
            Get
                Dim skin = DockPane.DockPanel.Theme.Skin.DockPaneStripSkin
                Return If(IsDocument, skin.DocumentGradient, skin.ToolWindowGradient)
            End Get
        End Property

        Private ReadOnly Property IsDocument As Boolean
            Get
                Return Appearance = DockPane.AppearanceStyle.Document
            End Get
        End Property

        Protected Overrides Function MeasureHeight() As Integer
            If Not IsDocument AndAlso DockPane.DisplayingContents.Count <= 1 Then Return 0
            Return Font.Height + 8
        End Function

        ' Lays the tabs out side by side; when they don't fit, all get an equal share of the width.
        Private Sub LayoutTabs()
            Dim widths = Tabs.Select(Function(t) TabWidth(t.Content.DockHandler.TabText, Font) + If(ShowIcon, 18, 0) + If(IsDocument, 14, 0)).ToList()
            Dim squeeze = widths.Sum() + widths.Count + 4 > Width
            Dim x = 2
            For i = 0 To Tabs.Count - 1
                Dim w = If(squeeze, Math.Max(24, (Width - 4) \ Tabs.Count - 1), widths(i))
                Tabs(i).Rectangle = New Rectangle(x, If(IsDocument, 2, 0), w, Height - 2)
                x += w + 1
            Next
        End Sub

        Private ReadOnly Property ShowIcon As Boolean
            Get
                Return IsDocument AndAlso DockPane.DockPanel.ShowDocumentIcon
            End Get
        End Property

        ''' <summary>
        ''' Unlike the stock DockPanelSuite strips, which move their tab offset or offer an overflow
        ''' list to bring a tab into view, this strip only repaints; it never scrolls, because
        ''' LayoutTabs shrinks every tab to fit the width instead.
        ''' </summary>
        Protected Overrides Sub EnsureTabVisible(content As IDockContent)
            Invalidate()
        End Sub

        Protected Overrides Function HitTest(point As Point) As Integer
            LayoutTabs()
            For i = 0 To Tabs.Count - 1
                If Tabs(i).Rectangle.Value.Contains(point) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Function GetTabBounds(tab As Tab) As Rectangle
            LayoutTabs()
            Return If(tab.Rectangle, Rectangle.Empty)
        End Function

        Public Overrides Function GetOutline(index As Integer) As GraphicsPath
            Dim path As New GraphicsPath
            path.AddRectangle(RectangleToScreen(GetTabBounds(Tabs(index))))
            Return path
        End Function

        Private Function CloseBox(t As Tab) As Rectangle
            Dim r = t.Rectangle.Value
            Return New Rectangle(r.Right - 16, r.Top + (r.Height - 10) \ 2, 10, 10)
        End Function

        Private Function CanClose(t As Tab) As Boolean
            Return IsDocument AndAlso t.Content Is DockPane.ActiveContent AndAlso t.Content.DockHandler.CloseButton AndAlso t.Content.DockHandler.CloseButtonVisible
        End Function

        ' Under Mono the panel's focus tracking (a Windows hook) never runs: a tab click activates
        ' its content inside a suspend/resume of the layout, which makes the panel take the new
        ' active document (and raise ActiveDocumentChanged).
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim index = HitTest(e.Location)
            If index < 0 Then Return
            DockPane.DockPanel.SuspendLayout(True)
            Tabs(index).Content.DockHandler.Activate()
            DockPane.DockPanel.ResumeLayout(True, True)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            Dim index = HitTest(e.Location)
            If e.Button = MouseButtons.Left AndAlso index >= 0 AndAlso CanClose(Tabs(index)) AndAlso CloseBox(Tabs(index)).Contains(e.Location) Then
                TryCloseTab(index)
                Return
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            Fill(g, ClientRectangle, Colors.DockStripGradient)
            LayoutTabs()
            For Each t In Tabs
                Dim r = t.Rectangle.Value
                Dim active = t.Content Is DockPane.ActiveContent
                Dim look = If(active, Colors.ActiveTabGradient, Colors.InactiveTabGradient)
                Fill(g, r, look)
                If active OrElse IsDocument Then g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1)
                Dim textRect = r
                If ShowIcon AndAlso t.ContentForm.Icon IsNot Nothing Then
                    g.DrawIcon(t.ContentForm.Icon, New Rectangle(r.X + 4, r.Y + (r.Height - 16) \ 2, 16, 16))
                    textRect = New Rectangle(r.X + 18, r.Y, r.Width - 18, r.Height)
                End If
                If IsDocument Then textRect.Width -= 14
                TextRenderer.DrawText(g, t.Content.DockHandler.TabText, Font, textRect, look.TextColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                If CanClose(t) Then
                    Using p As New Pen(look.TextColor)
                        DrawCross(g, CloseBox(t), p)
                    End Using
                End If
            Next
            g.DrawLine(SystemPens.ControlDark, 0, If(IsDocument, Height - 1, 0), Width, If(IsDocument, Height - 1, 0))
        End Sub

        Protected Overrides Sub OnRefreshChanges()
            Invalidate()
            ' A document shown or activated by code (not by a tab click) is made the panel's active
            ' document the same way as OnMouseDown does.
            Dim c = DockPane.ActiveContent
            If _syncing OrElse Not IsDocument OrElse c Is Nothing OrElse DockPane.DockPanel.ActiveDocument Is c Then Return
            _syncing = True
            DockPane.DockPanel.SuspendLayout(True)
            c.DockHandler.Activate()
            DockPane.DockPanel.ResumeLayout(True, True)
            _syncing = False
        End Sub
        Private _syncing As Boolean
    End Class

    Private Shared Sub DrawCross(g As Graphics, r As Rectangle, pen As Pen)
        g.DrawLine(pen, r.Left + 1, r.Top + 1, r.Right - 2, r.Bottom - 2)
        g.DrawLine(pen, r.Left + 1, r.Bottom - 2, r.Right - 2, r.Top + 1)
    End Sub

    ' Title bar of a tool window pane: caption text, an auto-hide pin and a close cross.
    Private Class PlainCaption
        Inherits DockPaneCaptionBase

        Public Sub New(pane As DockPane)
            MyBase.New(pane)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            Font = If(pane.DockPanel.Theme.Skin.DockPaneStripSkin.TextFont, Font)
        End Sub

        Protected Overrides Function MeasureHeight() As Integer
            Return Font.Height + 6
        End Function

        Private Function CloseBox() As Rectangle
            Return New Rectangle(Width - 18, (Height - 12) \ 2, 12, 12)
        End Function

        Private Function PinBox() As Rectangle
            Return New Rectangle(Width - If(HasClose, 36, 18), (Height - 12) \ 2, 12, 12)
        End Function

        Private ReadOnly Property HasClose As Boolean
            Get
                Dim c = DockPane.ActiveContent
                Return c IsNot Nothing AndAlso c.DockHandler.CloseButton AndAlso c.DockHandler.CloseButtonVisible
            End Get
        End Property

        Private ReadOnly Property HasPin As Boolean
            Get
                Return Not DockPane.IsFloat AndAlso DockPane.IsDockStateValid(DockHelper.ToggleAutoHideState(DockPane.DockState)) AndAlso PinWanted(DockPane.ActiveContent)
            End Get
        End Property

        ''' <summary>
        ''' A content hides the pin with an AutoHideButtonVisible property set to False (the program's panels have one).
        ''' </summary>
        Private Shared Function PinWanted(c As IDockContent) As Boolean
            Dim p = If(c Is Nothing, Nothing, c.GetType.GetProperty("AutoHideButtonVisible"))
            Return p Is Nothing OrElse CBool(p.GetValue(c, Nothing))
        End Function

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then
                If HasClose AndAlso CloseBox().Contains(e.Location) Then
                    DockPane.CloseActiveContent()
                    Return
                End If
                If HasPin AndAlso PinBox().Contains(e.Location) Then
                    DockPane.DockState = DockHelper.ToggleAutoHideState(DockPane.DockState)
                    Return
                End If
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            Dim skin = DockPane.DockPanel.Theme.Skin.DockPaneStripSkin.ToolWindowGradient
            Dim look = If(DockPane.IsActivated, skin.ActiveCaptionGradient, skin.InactiveCaptionGradient)
            Fill(g, ClientRectangle, look)
            Dim fore = look.TextColor
            Dim right = Width - 4 - If(HasClose, 18, 0) - If(HasPin, 18, 0)
            TextRenderer.DrawText(g, DockPane.CaptionText, Font, New Rectangle(4, 0, Math.Max(0, right - 4), Height), fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Using p As New Pen(fore)
                If HasClose Then DrawCross(g, CloseBox(), p)
                If HasPin Then
                    ' An upright pin while docked, a lying one while the pane hides itself.
                    Dim r = PinBox()
                    If DockPane.IsAutoHide Then
                        g.DrawRectangle(p, r.X + 4, r.Y + 3, 7, 5)
                        g.DrawLine(p, r.X, r.Y + 6, r.X + 4, r.Y + 6)
                    Else
                        g.DrawRectangle(p, r.X + 3, r.Y, 5, 7)
                        g.DrawLine(p, r.X + 6, r.Y + 7, r.X + 6, r.Bottom)
                    End If
                End If
            End Using
        End Sub

        Protected Overrides Sub OnRefreshChanges()
            Invalidate()
        End Sub
    End Class

    ' Tabs of the hidden panes along the panel's edges; vertical edges draw their text turned.
    Private Class PlainAutoHideStrip
        Inherits AutoHideStripBase

        Public Sub New(panel As DockPanel)
            MyBase.New(panel)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            Font = If(panel.Theme.Skin.AutoHideStripSkin.TextFont, Font)
            ' Under Mono the Region only clips painting: the strip, which spans the whole panel,
            ' is kept behind the dock windows so they get the clicks.
            AddHandler panel.Layout, Sub() SendToBack()
        End Sub

        Protected Overrides Function MeasureHeight() As Integer
            Return Font.Height + 8
        End Function

        Private Iterator Function TabRects() As IEnumerable(Of KeyValuePair(Of Tab, Rectangle))
            For Each state In {DockState.DockLeftAutoHide, DockState.DockRightAutoHide, DockState.DockTopAutoHide, DockState.DockBottomAutoHide}
                Dim strip = GetTabStripRectangle(state)
                Dim vertical = state = DockState.DockLeftAutoHide OrElse state = DockState.DockRightAutoHide
                Dim pos = If(vertical, strip.Top, strip.Left) + 2
                For Each pane In GetPanes(state)
                    For Each t In pane.AutoHideTabs
                        Dim len = TabWidth(t.Content.DockHandler.TabText, Font)
                        Yield New KeyValuePair(Of Tab, Rectangle)(t, If(vertical, New Rectangle(strip.Left, pos, strip.Width, len), New Rectangle(pos, strip.Top, len, strip.Height)))
                        pos += len + 2
                    Next
                    pos += 6
                Next
            Next
        End Function

        Protected Overrides Function HitTest(point As Point) As IDockContent
            For Each kv In TabRects()
                If kv.Value.Contains(point) Then Return kv.Key.Content
            Next
            Return Nothing
        End Function

        Protected Overrides Function GetTabBounds(tab As Tab) As Rectangle
            For Each kv In TabRects()
                If kv.Key Is tab Then Return kv.Value
            Next
            Return Rectangle.Empty
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            Dim skin = DockPanel.Theme.Skin.AutoHideStripSkin
            Fill(g, ClientRectangle, skin.DockStripGradient)
            For Each kv In TabRects()
                Dim r = kv.Value
                Fill(g, r, skin.TabGradient)
                g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1)
                Dim text = kv.Key.Content.DockHandler.TabText
                If r.Height > r.Width Then
                    Dim state = g.Save()
                    g.TranslateTransform(r.Right, r.Top)
                    g.RotateTransform(90)
                    TextRenderer.DrawText(g, text, Font, New Rectangle(0, 0, r.Height, r.Width), skin.TabGradient.TextColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    g.Restore(state)
                Else
                    TextRenderer.DrawText(g, text, Font, r, skin.TabGradient.TextColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End If
            Next
        End Sub

        Protected Overrides Sub OnRefreshChanges()
            Invalidate()
        End Sub
    End Class

    ' The window a hidden pane slides out in: its splitter sits on the side facing the documents.
    Private Class PlainAutoHideWindow
        Inherits DockPanel.AutoHideWindowControl

        Public Sub New(panel As DockPanel)
            MyBase.New(panel)
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            Select Case DockState
                Case DockState.DockLeftAutoHide : m_splitter.Dock = DockStyle.Right
                Case DockState.DockRightAutoHide : m_splitter.Dock = DockStyle.Left
                Case DockState.DockTopAutoHide : m_splitter.Dock = DockStyle.Bottom
                Case DockState.DockBottomAutoHide : m_splitter.Dock = DockStyle.Top
            End Select
            MyBase.OnLayout(e)
            If ActivePane IsNot Nothing Then
                Dim r = ClientRectangle
                Select Case m_splitter.Dock
                    Case DockStyle.Right : r.Width -= m_splitter.Width
                    Case DockStyle.Left : r.X += m_splitter.Width : r.Width -= m_splitter.Width
                    Case DockStyle.Bottom : r.Height -= m_splitter.Height
                    Case DockStyle.Top : r.Y += m_splitter.Height : r.Height -= m_splitter.Height
                End Select
                ActivePane.Bounds = r
            End If
        End Sub
    End Class

    Private Class PlainDockWindow
        Inherits DockWindow

        Public Sub New(panel As DockPanel, state As DockState)
            MyBase.New(panel, state)
        End Sub
    End Class

    ' Splitter of a dock window and of the auto-hide window; dragging it resizes the area.
    Private Class PlainSplitter
        Inherits SplitterBase

        Private ReadOnly _host As ISplitterHost

        Public Sub New(host As ISplitterHost)
            _host = host
        End Sub

        Protected Overrides ReadOnly Property SplitterSize As Integer
            Get
                Return _host.DockPanel.Theme.Measures.SplitterSize
            End Get
        End Property

        Protected Overrides Sub StartDrag()
            _host.DockPanel.BeginDrag(_host, Parent.RectangleToScreen(Bounds))
        End Sub
    End Class
End Class
