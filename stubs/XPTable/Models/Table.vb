' Stands in for the XPTable grid library (not served by any registry): the grid control. It draws
' a header and the rows of its TableModel, selects rows by click, Ctrl and Shift (and the keyboard),
' toggles check boxes, sorts by a header click, scrolls, resizes columns by their header border and
' moves rows by drag and drop between tables that allow drops. Written from the program's callers.
Imports System.ComponentModel
Imports XPTable.Events
Imports XPTable.Renderers

Namespace Models

    Public Class Table
        Inherits Control
        Implements ISupportInitialize

        Private Const DragFormat As String = "XPTable.Models.Row[]"

        Public Event SelectionChanged(sender As Object, e As SelectionEventArgs)
        Public Event CellCheckChanged(sender As Object, e As CellCheckBoxEventArgs)
        Public Event CellClick(sender As Object, e As CellMouseEventArgs)
        Public Event CellDoubleClick(sender As Object, e As CellMouseEventArgs)
        ''' <summary>Raised for each dropped row, with the index it was inserted at.</summary>
        Public Event DragDropRowInsertedAtEvent(destIndex As Integer)

        Private _tableModel As TableModel
        Private _columnModel As ColumnModel
        Private _gridLines As GridLines = GridLines.None
        Private _alternatingRowColor As Color = Color.Transparent
        Private _sortedColumnBackColor As Color = Color.Transparent
        Private ReadOnly _vsb As New VScrollBar()
        Private ReadOnly _renderers As New Dictionary(Of String, ICellRenderer)
        Private _topIndex As Integer
        Private _sortColumn As Integer = -1
        Private _sortOrder As SortOrder = SortOrder.None
        Private _anchorRow As Row
        Private _focusRow As Row
        Private _deferredRow As Row
        Private _downPoint As Point
        Private _downOnRow As Boolean
        Private _pressedHeader As Integer = -1
        Private _resizeColumn As Integer = -1
        Private _resizeStartX As Integer
        Private _resizeStartWidth As Integer
        Private _dropIndex As Integer = -1
        Private _refreshPending As Boolean

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            _vsb.Visible = False
            AddHandler _vsb.ValueChanged, Sub() SetTopIndex(_vsb.Value)
            Controls.Add(_vsb)
            TableModel = New TableModel()
            ColumnModel = New ColumnModel()
        End Sub

#Region "Properties"

        <Browsable(False)>
        Public Property TableModel As TableModel
            Get
                Return _tableModel
            End Get
            Set(value As TableModel)
                If _tableModel IsNot Nothing Then _tableModel.Table = Nothing
                _tableModel = value
                If value IsNot Nothing Then value.Table = Me
                _topIndex = 0
                RefreshView()
            End Set
        End Property

        <Browsable(False)>
        Public Property ColumnModel As ColumnModel
            Get
                Return _columnModel
            End Get
            Set(value As ColumnModel)
                If _columnModel IsNot Nothing Then _columnModel.Table = Nothing
                _columnModel = value
                If value IsNot Nothing Then value.Table = Me
                RefreshView()
            End Set
        End Property

        ''' <summary>The selected rows, in row order.</summary>
        <Browsable(False)>
        Public ReadOnly Property SelectedItems As Row()
            Get
                If _tableModel Is Nothing Then Return New Row() {}
                Return _tableModel.Selections.SelectedRows()
            End Get
        End Property

        <Browsable(False)>
        Public ReadOnly Property RowCount As Integer
            Get
                Return If(_tableModel Is Nothing, 0, _tableModel.Rows.Count)
            End Get
        End Property

        Public Property GridLines As GridLines
            Get
                Return _gridLines
            End Get
            Set(value As GridLines)
                _gridLines = value
                Invalidate()
            End Set
        End Property

        ''' <summary>True draws grid lines only as far as the rows reach; False to the bottom.</summary>
        Public Property GridLinesContrainedToData As Boolean = True

        ''' <summary>The header's font; Nothing uses the table's Font.</summary>
        Public Property HeaderFont As Font

        Public Property BorderColor As Color = Color.Black

        Public Property UnfocusedBorderColor As Color = Color.DarkGray

        ''' <summary>Back colour of every other block of AlternatingRowSpan rows; Transparent for none.</summary>
        Public Property AlternatingRowColor As Color
            Get
                Return _alternatingRowColor
            End Get
            Set(value As Color)
                _alternatingRowColor = value
                Invalidate()
            End Set
        End Property

        Public Property AlternatingRowSpan As Integer = 1

        ''' <summary>Back colour of the cells of the sorted column; Transparent for none.</summary>
        Public Property SortedColumnBackColor As Color
            Get
                Return _sortedColumnBackColor
            End Get
            Set(value As Color)
                _sortedColumnBackColor = value
                Invalidate()
            End Set
        End Property

        ''' <summary>False highlights only the first visible cell of a selected row.</summary>
        Public Property FullRowSelect As Boolean = True
        ''' <summary>False lets a click select one row only (Ctrl and Shift act as a plain click).</summary>
        Public Property MultiSelect As Boolean = True
        ''' <summary>True lets the right mouse button select the row under it.</summary>
        Public Property AllowRMBSelection As Boolean
        ''' <summary>
        ''' DataMember and DataSourceColumnBinder are only stored here. This stub has no DataSource
        ''' and builds no rows or columns from them, unlike XPTable, whose Table binds a data source
        ''' through them.
        ''' </summary>
        Public Property DataMember As String
        Public Property DataSourceColumnBinder As DataSourceColumnBinder
        Public Property DragDropRenderer As DragDropRenderer = New DragDropRenderer()

#End Region

#Region "Geometry"

        Private ReadOnly Property HeaderHeight As Integer
            Get
                Return If(_columnModel Is Nothing, 0, _columnModel.HeaderHeight)
            End Get
        End Property

        ''' <summary>
        ''' Row height here comes only from the font, with a minimum of 18 pixels, and nothing can
        ''' set it. In XPTable the height is the TableModel's settable RowHeight.
        ''' </summary>
        Private ReadOnly Property RowHeight As Integer
            Get
                Return Math.Max(18, Font.Height + 4)
            End Get
        End Property

        ''' <summary>The area inside the border, left of the scroll bar.</summary>
        Private Function InnerRect() As Rectangle
            Dim w As Integer = ClientSize.Width - 2 - If(_vsb.Visible, _vsb.Width, 0)
            Return New Rectangle(1, 1, Math.Max(0, w), Math.Max(0, ClientSize.Height - 2))
        End Function

        Private ReadOnly Property DataTop As Integer
            Get
                Return 1 + HeaderHeight
            End Get
        End Property

        Private ReadOnly Property VisibleRowCount As Integer
            Get
                Return Math.Max(1, (ClientSize.Height - 2 - HeaderHeight) \ RowHeight)
            End Get
        End Property

        ''' <summary>The visible columns with their model index and left edge.</summary>
        Private Function ColumnLayout() As List(Of (Index As Integer, Column As Column, Left As Integer))
            Dim result As New List(Of (Index As Integer, Column As Column, Left As Integer))
            If _columnModel Is Nothing Then Return result
            Dim x As Integer = 1
            For i As Integer = 0 To _columnModel.Columns.Count - 1
                Dim c As Column = _columnModel.Columns(i)
                If c.Visible Then
                    result.Add((i, c, x))
                    x += c.Width
                End If
            Next
            Return result
        End Function

        Private Function ColumnIndexAt(x As Integer) As Integer
            If x >= InnerRect().Right Then Return -1
            For Each c In ColumnLayout()
                If x >= c.Left AndAlso x < c.Left + c.Column.Width Then Return c.Index
            Next
            Return -1
        End Function

        ''' <summary>The column whose right header border is near x, or -1.</summary>
        Private Function ColumnBorderAt(x As Integer) As Integer
            For Each c In ColumnLayout()
                If Math.Abs(c.Left + c.Column.Width - x) <= 3 Then Return c.Index
            Next
            Return -1
        End Function

        Private Function RowIndexAt(y As Integer) As Integer
            If y < DataTop OrElse y >= ClientSize.Height - 1 Then Return -1
            Dim i As Integer = _topIndex + (y - DataTop) \ RowHeight
            Return If(i < RowCount, i, -1)
        End Function

        Private Function CellRect(rowIndex As Integer, columnIndex As Integer) As Rectangle
            For Each c In ColumnLayout()
                If c.Index = columnIndex Then Return New Rectangle(c.Left, DataTop + (rowIndex - _topIndex) * RowHeight, c.Column.Width, RowHeight)
            Next
            Return Rectangle.Empty
        End Function

        ''' <summary>The cell under the client point (x, y), or Nothing.</summary>
        Public Function CellAt(x As Integer, y As Integer) As Cell
            Dim ri As Integer = RowIndexAt(y), ci As Integer = ColumnIndexAt(x)
            If ri < 0 OrElse ci < 0 Then Return Nothing
            Dim row As Row = _tableModel.Rows(ri)
            Return If(ci < row.Cells.Count, row.Cells(ci), Nothing)
        End Function

#End Region

#Region "Model notifications"

        Private Sub RunOnUi(action As Action)
            If IsHandleCreated AndAlso InvokeRequired Then BeginInvoke(action) Else action()
        End Sub

        ''' <summary>Rows or columns changed (possibly on a loader thread).</summary>
        Friend Sub OnModelChanged()
            If Not IsHandleCreated Then Return
            If InvokeRequired Then
                If _refreshPending Then Return
                _refreshPending = True
                BeginInvoke(New Action(AddressOf RefreshView))
            Else
                RefreshView()
            End If
        End Sub

        Friend Sub OnSelectionChanged()
            RunOnUi(Sub()
                        Invalidate()
                        RaiseEvent SelectionChanged(Me, New SelectionEventArgs(_tableModel))
                    End Sub)
        End Sub

        Friend Sub OnCellChanged(cell As Cell, checkChanged As Boolean)
            RunOnUi(Sub()
                        Invalidate()
                        If checkChanged AndAlso cell.Row IsNot Nothing Then
                            RaiseEvent CellCheckChanged(Me, New CellCheckBoxEventArgs(cell, cell.Row.Index, cell.Row.Cells.IndexOf(cell)))
                        End If
                    End Sub)
        End Sub

        Private Sub RefreshView()
            _refreshPending = False
            Dim count As Integer = RowCount, visible As Integer = VisibleRowCount
            Dim need As Boolean = count > visible
            _topIndex = Math.Max(0, Math.Min(_topIndex, count - visible))
            _vsb.SetBounds(ClientSize.Width - 1 - SystemInformation.VerticalScrollBarWidth, DataTop,
                           SystemInformation.VerticalScrollBarWidth, Math.Max(0, ClientSize.Height - 1 - DataTop))
            If need Then
                _vsb.Maximum = count - 1
                _vsb.LargeChange = visible
                _vsb.SmallChange = 1
                _vsb.Value = _topIndex
            End If
            _vsb.Visible = need
            Invalidate()
        End Sub

        Private Sub SetTopIndex(value As Integer)
            If value = _topIndex Then Return
            _topIndex = value
            RefreshView()
        End Sub

        Private Sub EnsureVisible(rowIndex As Integer)
            If rowIndex < _topIndex Then
                SetTopIndex(rowIndex)
            ElseIf rowIndex >= _topIndex + VisibleRowCount Then
                SetTopIndex(rowIndex - VisibleRowCount + 1)
            End If
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            RefreshView()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            RefreshView()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RefreshView()
        End Sub

#End Region

#Region "Painting"

        Private Function RendererFor(c As Column) As ICellRenderer
            Dim name As String = If(c.GetDefaultRendererName(), c.GetType().FullName)
            Dim r As ICellRenderer = Nothing
            If Not _renderers.TryGetValue(name, r) Then
                r = c.CreateDefaultRenderer()
                _renderers(name) = r
            End If
            Return r
        End Function

        Private Shared Function IsSet(c As Color) As Boolean
            Return Not c.IsEmpty AndAlso c.A <> 0
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Dim inner As Rectangle = InnerRect()
            Dim cols = ColumnLayout()
            Dim rowH As Integer = RowHeight
            Dim y As Integer = DataTop
            Dim count As Integer = RowCount
            Dim i As Integer = _topIndex
            While i < count AndAlso y < inner.Bottom
                PaintRow(g, _tableModel.Rows(i), i, y, cols, inner)
                y += rowH
                i += 1
            End While
            Dim linesBottom As Integer = If(GridLinesContrainedToData, y, inner.Bottom)
            Dim right As Integer = If(cols.Count = 0, inner.Left, cols(cols.Count - 1).Left + cols(cols.Count - 1).Column.Width)
            Using p As New Pen(SystemColors.ControlLight)
                If (_gridLines And GridLines.Rows) <> 0 Then
                    For ly As Integer = DataTop + rowH - 1 To linesBottom - 1 Step rowH
                        g.DrawLine(p, inner.Left, ly, If(GridLinesContrainedToData, right, inner.Right), ly)
                    Next
                End If
                If (_gridLines And GridLines.Columns) <> 0 Then
                    For Each c In cols
                        g.DrawLine(p, c.Left + c.Column.Width - 1, DataTop, c.Left + c.Column.Width - 1, linesBottom)
                    Next
                End If
            End Using
            PaintHeader(g, cols, inner)
            If _dropIndex >= 0 AndAlso DragDropRenderer IsNot Nothing Then
                DragDropRenderer.PaintInsertMark(g, inner.Left, inner.Right, DataTop + (_dropIndex - _topIndex) * rowH)
            End If
            ControlPaint.DrawBorder(g, ClientRectangle, If(Focused, BorderColor, UnfocusedBorderColor), ButtonBorderStyle.Solid)
            MyBase.OnPaint(e)
        End Sub

        Private Sub PaintRow(g As Graphics, row As Row, index As Integer, y As Integer, cols As List(Of (Index As Integer, Column As Column, Left As Integer)), inner As Rectangle)
            Dim rowRect As New Rectangle(inner.Left, y, inner.Width, RowHeight)
            If IsSet(_alternatingRowColor) AndAlso (index \ Math.Max(1, AlternatingRowSpan)) Mod 2 = 1 Then
                Using b As New SolidBrush(_alternatingRowColor)
                    g.FillRectangle(b, rowRect)
                End Using
            End If
            Dim highlight As Color = If(Focused, SystemColors.Highlight, SystemColors.ControlDark)
            If row.Selected AndAlso FullRowSelect Then
                Using b As New SolidBrush(highlight)
                    g.FillRectangle(b, rowRect)
                End Using
            End If
            Dim font As Font = If(row.RowStyle IsNot Nothing AndAlso row.RowStyle.Font IsNot Nothing, row.RowStyle.Font, Me.Font)
            For n As Integer = 0 To cols.Count - 1
                Dim c = cols(n)
                Dim r As New Rectangle(c.Left, y, c.Column.Width, RowHeight)
                Dim selected As Boolean = row.Selected AndAlso (FullRowSelect OrElse n = 0)
                If selected AndAlso Not FullRowSelect Then
                    Using b As New SolidBrush(highlight)
                        g.FillRectangle(b, r)
                    End Using
                ElseIf Not selected AndAlso c.Index = _sortColumn AndAlso IsSet(_sortedColumnBackColor) Then
                    Using b As New SolidBrush(_sortedColumnBackColor)
                        g.FillRectangle(b, r)
                    End Using
                End If
                If c.Index < row.Cells.Count AndAlso row.Cells(c.Index) IsNot Nothing Then
                    Dim fore As Color = If(selected AndAlso Focused, SystemColors.HighlightText, ForeColor)
                    Dim state As Drawing2D.GraphicsState = g.Save()
                    g.SetClip(Rectangle.Intersect(r, inner))
                    RendererFor(c.Column).PaintCell(New PaintCellEventArgs(g, row.Cells(c.Index), c.Column, r, font, fore, selected))
                    g.Restore(state)
                End If
            Next
            If Focused AndAlso row Is _focusRow Then ControlPaint.DrawFocusRectangle(g, rowRect)
        End Sub

        Private Sub PaintHeader(g As Graphics, cols As List(Of (Index As Integer, Column As Column, Left As Integer)), inner As Rectangle)
            If HeaderHeight <= 0 Then Return
            Dim h As Integer = HeaderHeight
            g.FillRectangle(SystemBrushes.Control, inner.Left, inner.Top, ClientSize.Width - 2, h)
            For Each c In cols
                Dim r As New Rectangle(c.Left, inner.Top, c.Column.Width, h)
                g.DrawLine(SystemPens.ControlDark, r.Right - 1, r.Top + 2, r.Right - 1, r.Bottom - 3)
                Dim tr As Rectangle = r
                tr.Inflate(-3, 0)
                If c.Column.Image IsNot Nothing Then
                    g.DrawImage(c.Column.Image, tr.X, tr.Y + (h - 16) \ 2, 16, 16)
                    tr.X += 18
                    tr.Width -= 18
                End If
                If c.Index = _sortColumn AndAlso _sortOrder <> SortOrder.None AndAlso tr.Width > 12 Then
                    tr.Width -= 10
                    Dim ax As Integer = tr.Right + 2, ay As Integer = r.Top + h \ 2
                    Dim pts As Point() = If(_sortOrder = SortOrder.Ascending,
                        {New Point(ax, ay + 2), New Point(ax + 6, ay + 2), New Point(ax + 3, ay - 2)},
                        {New Point(ax, ay - 2), New Point(ax + 6, ay - 2), New Point(ax + 3, ay + 2)})
                    g.FillPolygon(SystemBrushes.ControlDarkDark, pts)
                End If
                If tr.Width > 0 Then TextRenderer.DrawText(g, c.Column.Text, If(HeaderFont, Font), tr, SystemColors.ControlText,
                    TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
            Next
            g.DrawLine(SystemPens.ControlDark, inner.Left, inner.Top + h - 1, ClientSize.Width - 2, inner.Top + h - 1)
        End Sub

#End Region

#Region "Selection, sorting, mouse and keys"

        ''' <summary>Selects a row the way a click with the given modifier keys does.</summary>
        Private Sub SelectRow(index As Integer, modifiers As Keys, fromMouse As Boolean)
            Dim sel As Selection = _tableModel.Selections
            Dim row As Row = _tableModel.Rows(index)
            Dim shift As Boolean = MultiSelect AndAlso (modifiers And Keys.Shift) = Keys.Shift
            Dim ctrl As Boolean = MultiSelect AndAlso (modifiers And Keys.Control) = Keys.Control
            If shift Then
                Dim anchor As Integer = If(_anchorRow IsNot Nothing AndAlso _anchorRow.Index >= 0, _anchorRow.Index, index)
                If sel.SetRows(Math.Min(anchor, index), Math.Max(anchor, index), ctrl) Then sel.OnChanged()
            ElseIf ctrl Then
                sel.Toggle(row)
                _anchorRow = row
            ElseIf fromMouse AndAlso row.Selected AndAlso SelectedItems.Length > 1 Then
                _deferredRow = row    ' a plain click on a selected row keeps the selection for a drag
                _anchorRow = row
            Else
                sel.SelectCell(New CellPos(index, 0))
                _anchorRow = row
            End If
            _focusRow = row
            EnsureVisible(index)
            Invalidate()
        End Sub

        ''' <summary>Sorts the rows by a column with its Comparer (or DefaultComparerType).</summary>
        Public Sub Sort(column As Integer, order As SortOrder)
            If _tableModel Is Nothing OrElse _columnModel Is Nothing Then Return
            Dim col As Column = _columnModel.Columns(column)
            Dim t As Type = If(col.Comparer, col.DefaultComparerType)
            If t Is Nothing Then Return
            Dim cmp As IComparer = CType(Activator.CreateInstance(t, _tableModel, column, order), IComparer)
            Dim sign As Integer = If(order = SortOrder.Descending, -1, 1)
            Dim cellOf As Func(Of Row, Cell) = Function(r) If(column < r.Cells.Count, r.Cells(column), Nothing)
            Dim sorted As List(Of Row) = _tableModel.Rows.ToList().OrderBy(Function(r) r,
                Comparer(Of Row).Create(Function(a, b) sign * cmp.Compare(cellOf(a), cellOf(b)))).ToList()
            _sortColumn = column
            _sortOrder = order
            _tableModel.Rows.Reorder(sorted)
        End Sub

        Private Sub ToggleCheck(row As Row, column As Integer)
            If column >= 0 AndAlso column < row.Cells.Count AndAlso row.Cells(column) IsNot Nothing Then
                row.Cells(column).Checked = Not row.Cells(column).Checked
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If Not Focused Then Focus()
            _downPoint = e.Location
            _downOnRow = False
            _deferredRow = Nothing
            If e.Y < DataTop Then
                If e.Button = MouseButtons.Left Then
                    _resizeColumn = ColumnBorderAt(e.X)
                    If _resizeColumn >= 0 Then
                        _resizeStartX = e.X
                        _resizeStartWidth = _columnModel.Columns(_resizeColumn).Width
                    Else
                        _pressedHeader = ColumnIndexAt(e.X)
                    End If
                End If
            ElseIf _tableModel IsNot Nothing Then
                Dim ri As Integer = RowIndexAt(e.Y), ci As Integer = ColumnIndexAt(e.X)
                If e.Button = MouseButtons.Left Then
                    If ri < 0 Then
                        If ModifierKeys = Keys.None Then _tableModel.Selections.Clear()
                    Else
                        Dim row As Row = _tableModel.Rows(ri)
                        If ci >= 0 AndAlso TypeOf _columnModel.Columns(ci) Is CheckBoxColumn AndAlso
                           CheckBoxCellRenderer.BoxRect(CellRect(ri, ci)).Contains(e.Location) Then ToggleCheck(row, ci)
                        SelectRow(ri, ModifierKeys, True)
                        _downOnRow = True
                    End If
                ElseIf e.Button = MouseButtons.Right AndAlso AllowRMBSelection AndAlso ri >= 0 AndAlso Not _tableModel.Rows(ri).Selected Then
                    SelectRow(ri, Keys.None, False)
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _resizeColumn >= 0 Then
                _columnModel.Columns(_resizeColumn).Width = Math.Max(8, _resizeStartWidth + e.X - _resizeStartX)
                Return
            End If
            Cursor = If(e.Button = MouseButtons.None AndAlso e.Y < DataTop AndAlso ColumnBorderAt(e.X) >= 0, Cursors.VSplit, Cursors.Default)
            If e.Button = MouseButtons.Left AndAlso _downOnRow AndAlso AllowDrop AndAlso
               (Math.Abs(e.X - _downPoint.X) > SystemInformation.DragSize.Width OrElse Math.Abs(e.Y - _downPoint.Y) > SystemInformation.DragSize.Height) Then
                _downOnRow = False
                _deferredRow = Nothing
                Dim rows As Row() = SelectedItems
                If rows.Length > 0 Then DoDragDrop(New DataObject(DragFormat, rows), DragDropEffects.Move)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If _resizeColumn >= 0 Then
                _resizeColumn = -1
            ElseIf _pressedHeader >= 0 Then
                Dim ci As Integer = _pressedHeader
                _pressedHeader = -1
                If e.Y < DataTop AndAlso ColumnIndexAt(e.X) = ci AndAlso _columnModel.Columns(ci).Sortable Then
                    Sort(ci, If(_sortColumn = ci AndAlso _sortOrder = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending))
                End If
            ElseIf _deferredRow IsNot Nothing AndAlso _deferredRow.Index >= 0 Then
                _tableModel.Selections.SelectCell(New CellPos(_deferredRow.Index, 0))
            End If
            _deferredRow = Nothing
            _downOnRow = False
            MyBase.OnMouseUp(e)
        End Sub

        Private Function CellArgs(e As MouseEventArgs) As CellMouseEventArgs
            Dim cell As Cell = CellAt(e.X, e.Y)
            If cell Is Nothing Then Return Nothing
            Return New CellMouseEventArgs(cell, Me, cell.Row.Index, cell.Row.Cells.IndexOf(cell), e)
        End Function

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim args As CellMouseEventArgs = CellArgs(e)
            If args IsNot Nothing Then RaiseEvent CellClick(Me, args)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim args As CellMouseEventArgs = CellArgs(e)
            If args IsNot Nothing Then RaiseEvent CellDoubleClick(Me, args)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            SetTopIndex(Math.Max(0, Math.Min(_topIndex - Math.Sign(e.Delta) * 3, RowCount - VisibleRowCount)))
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown, Keys.Space
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim count As Integer = RowCount
            If e.Handled OrElse count = 0 Then Return
            Dim cur As Integer = If(_focusRow IsNot Nothing AndAlso _focusRow.Index >= 0, _focusRow.Index, -1)
            Dim target As Integer
            Select Case e.KeyCode
                Case Keys.Up : target = cur - 1
                Case Keys.Down : target = cur + 1
                Case Keys.Home : target = 0
                Case Keys.End : target = count - 1
                Case Keys.PageUp : target = cur - VisibleRowCount
                Case Keys.PageDown : target = cur + VisibleRowCount
                Case Keys.Space
                    Dim ci As Integer = -1
                    For i As Integer = 0 To _columnModel.Columns.Count - 1
                        If TypeOf _columnModel.Columns(i) Is CheckBoxColumn Then ci = i : Exit For
                    Next
                    For Each row As Row In SelectedItems
                        ToggleCheck(row, ci)
                    Next
                    e.Handled = True
                    Return
                Case Keys.A
                    If Not (e.Control AndAlso MultiSelect) Then Return
                    If _tableModel.Selections.SetRows(0, count - 1, False) Then _tableModel.Selections.OnChanged()
                    e.Handled = True
                    Return
                Case Else
                    Return
            End Select
            SelectRow(Math.Max(0, Math.Min(count - 1, target)), If(e.Shift, Keys.Shift, Keys.None), False)
            e.Handled = True
        End Sub

#End Region

#Region "Drag and drop of rows"

        Protected Overrides Sub OnDragOver(drgevent As DragEventArgs)
            MyBase.OnDragOver(drgevent)
            If _tableModel Is Nothing OrElse Not drgevent.Data.GetDataPresent(DragFormat) Then Return
            drgevent.Effect = DragDropEffects.Move
            Dim y As Integer = PointToClient(New Point(drgevent.X, drgevent.Y)).Y
            Dim index As Integer = Math.Max(0, Math.Min(RowCount, _topIndex + (y - DataTop + RowHeight \ 2) \ RowHeight))
            If index <> _dropIndex Then
                _dropIndex = index
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnDragLeave(e As EventArgs)
            MyBase.OnDragLeave(e)
            _dropIndex = -1
            Invalidate()
        End Sub

        ''' <summary>Moves the dragged rows here, at the marked place, raising DragDropRowInsertedAtEvent for each.</summary>
        Protected Overrides Sub OnDragDrop(drgevent As DragEventArgs)
            MyBase.OnDragDrop(drgevent)
            Dim dest As Integer = If(_dropIndex >= 0, _dropIndex, RowCount)
            _dropIndex = -1
            Invalidate()
            If _tableModel Is Nothing OrElse Not drgevent.Data.GetDataPresent(DragFormat) Then Return
            For Each row As Row In CType(drgevent.Data.GetData(DragFormat), Row())
                If row.Model Is _tableModel AndAlso row.Index < dest Then dest -= 1
                If row.Model IsNot Nothing Then row.Model.Rows.Remove(row)
                _tableModel.Rows.Insert(dest, row)
                RaiseEvent DragDropRowInsertedAtEvent(dest)
                If row.Index >= 0 Then dest = row.Index + 1
            Next
        End Sub

#End Region

    End Class

End Namespace
