Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports MelraLin.Printing.Library
Imports MelraLin.UI.Printing.Reports.Entities
Imports MelraLin.UI.Printing.Reports.IO
Namespace Forms
''' <summary>
''' Base designer form. A derived class supplies the print document and keeps its own column
''' collection in step through the column hooks, while this form keeps the list view, toolbar and
''' preview in sync.
''' </summary>
Public MustInherit Class FrmReportDesigner
#Region "Types"
    Protected Delegate Sub ClearColumnsEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Protected Event ClearColumns As ClearColumnsEventHandler
#End Region
#Region "Fields"
    Private WithEvents PrintDoc As DefaultDocument
#End Region
#Region "Constructors"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler TlbReportLandscape.Click, AddressOf Landscape
        AddHandler TlbReportPortrait.Click, AddressOf Portrait
        AddHandler TlbReportTestMode.Click, AddressOf TestMode
        AddHandler TlbReportPrint.Click, AddressOf PrintReportEvent
        AddHandler TlbReportRefesh.Click, AddressOf PpcPreview.InvalidatePreview
        ' Hooked after InitializeComponent so applying resource text to the title box does not
        ' call TitleChanged before a print document has been assigned.
        AddHandler TxtTitle.TextChanged, AddressOf TitleChanged
        AddHandler TlbReportZoomAuto.Click, AddressOf AutomaticZoom
        AddHandler PpcPreview.MouseEnter, AddressOf PpcPreviewFocus
        ' Replaces the designer's string tags with Decimal values, so ZoomPreview converts a
        ' number instead of parsing text in the current culture.
        TlbReportZoom25.Tag = 0.25D
        TlbReportZoom50.Tag = 0.5D
        TlbReportZoom75.Tag = 0.75D
        TlbReportZoom100.Tag = 1D
        TlbReportZoom150.Tag = 1.5D
        TlbReportZoom200.Tag = 2D
        TlbReportZoom500.Tag = 5D
        AddHandler TlbReportZoom25.Click, AddressOf ZoomPreview
        AddHandler TlbReportZoom75.Click, AddressOf ZoomPreview
        AddHandler TlbReportZoom50.Click, AddressOf ZoomPreview
        AddHandler TlbReportZoom100.Click, AddressOf ZoomPreview
        AddHandler TlbReportZoom150.Click, AddressOf ZoomPreview
        AddHandler TlbReportZoom200.Click, AddressOf ZoomPreview
        AddHandler TlbReportZoom500.Click, AddressOf ZoomPreview
    End Sub
#End Region
#Region "Abstract methods"
    'Document that handles the printing of the preview and the real output
    Protected Property PrintDocument As DefaultDocument
        Get
            Return PrintDoc
        End Get
        Set(ByVal value As DefaultDocument)
            ' Assigning the WithEvents field rebinds PrintDoc_EndPrint to the new document, so
            ' always assign through this property or the field.
            PrintDoc = value
            PpcPreview.Document = PrintDoc
            ' A new document always starts the preview at its first page.
            PpcPreview.StartPage = 0
        End Set
    End Property
    'Abstract method that adds the real column to the printing class
    Protected MustOverride Sub ColumnAdded(ByVal cln As Column)
    'Abstract method that removes the real column from the printing class
    Protected MustOverride Sub ColumnRemoved(ByVal cln As Column)
    'Abstract method that moves the real column in the printing class
    Protected MustOverride Sub ColumnMoved(ByVal cln As Column, ByVal delta As Integer)
    'Abstract method that returns the selected columns
    Protected MustOverride Function GetSelectedColumns() As IEnumerable(Of MelraLin.UI.Printing.Reports.Entities.Column)
    'Abstract method that load your reports
    Protected MustOverride Sub LoadReport()
    'Abstract method that load your columns
    Protected MustOverride Sub LoadColumns()
#End Region
#Region "Properties"
    Protected ReadOnly Property ListviewItems As ListView.ListViewItemCollection
        Get
            Return LstColumns.Items
        End Get
    End Property
#End Region
#Region "Column Menu Items"
    'Initialize the items for the menu in the columns dropdown button
    Protected Sub InitializeColumnDropDown(ByVal clns As IEnumerable(Of Column))
        ' Cleared first so calling this again does not duplicate menu entries.
        TlbColumnsAdd.DropDownItems.Clear()
        For Each cln In clns
            'default item properties
            Dim item As New ToolStripMenuItem(cln.DisplayNameLocalized)
            'we also save the real column here
            item.Tag = cln
            'We add the column
            TlbColumnsAdd.DropDownItems.Add(item)
            'We also add the event handler
            AddHandler item.Click, AddressOf MnuColumnClick
        Next
    End Sub
#End Region
#Region "Report Command Handlers"
    Public Sub Print()
        Dim dlgPrint As New PrintDialog()
        dlgPrint.UseEXDialog = True
        dlgPrint.AllowSomePages = False
        dlgPrint.Document = PrintDoc
        ' Not through the preview's controller, which stays on the document: on the printer.
        If dlgPrint.ShowDialog = DialogResult.OK Then PrintDoc.PrintController = New StandardPrintController : PrintDoc.Print()
    End Sub
#End Region
#Region "Column menu item handlers"
    Private Sub MnuColumnClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        'We get a cloned copy from the tag object
        'The tag contains the real column
        Dim newColumn As Column = DirectCast(menuItem.Tag, Column).Clone
        'we add the item to the listview
        Dim li As ListViewItem = LstColumns.Items.Add(menuItem.Text)
        'icon if its needed
        li.ImageIndex = 0
        'width needs to be added to itself basically
        li.SubItems.Add(newColumn.Width)
        'we also add the column as a tag object to the listview
        li.Tag = newColumn
        'we forward the event of a column added to the printing class
        ColumnAdded(newColumn)
        'refresh
        PpcPreview.InvalidatePreview()
    End Sub
#End Region
#Region "Toolbar zooming"
    Private Sub ZoomPreview(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'zoomfactor same as in the tag object
        PpcPreview.AutoZoom = False
        PpcPreview.Zoom = DirectCast(sender, ToolStripMenuItem).Tag
    End Sub
#End Region
#Region "Save and load reports"
    Private Sub SaveReport()
        FileOperations.SaveReport(Me.GetSelectedColumns, TxtTitle.Text, PpcPreview.Document.DefaultPageSettings.Landscape)
    End Sub
    Private Sub NewReport()
        ' Raised first so the derived class empties its print columns before the preview redraws.
        RaiseEvent ClearColumns(Me, New EventArgs)
        TxtTitle.Text = Nothing
        PpcPreview.InvalidatePreview()
        LstColumns.Items.Clear()
    End Sub
    Protected Sub LoadReportInternal(ByVal title As String, ByVal landscape As Boolean)
        'Print physical and Real title
        TxtTitle.Text = title
        'portrait or landscape
        If (landscape) Then TlbReportLandscape.PerformClick() Else TlbReportPortrait.PerformClick()
        'refresh
        PpcPreview.InvalidatePreview()
    End Sub
    ''' <summary>
    ''' Only fills the list view. It does not call ColumnAdded, so the caller must already have
    ''' given these columns to the print class.
    ''' </summary>
    Protected Sub LoadColumnList(ByVal clns As IEnumerable(Of Column))
        'clear listview
        LstColumns.Items.Clear()
        'add the columns to the listview
        For Each cln In clns
            'the listview items
            Dim li As ListViewItem = LstColumns.Items.Add(cln.DisplayNameLocalized)
            li.ImageIndex = 0
            li.SubItems.Add(cln.Width)
            ' The tag is the same Column instance, so width edits reach it directly.
            li.Tag = cln
        Next
    End Sub
#End Region
#Region "Listview column collisions"
    Private Sub TxtTitle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTitle.KeyDown
        If e.KeyCode = Keys.Enter Then
            PpcPreview.InvalidatePreview()
        End If
    End Sub
    Private Sub LstColumns_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstColumns.DoubleClick, TlbColumnsEdit.Click
        If LstColumns.SelectedItems.Count <> 0 Then
            Dim selected = LstColumns.SelectedItems(0)
            Dim selectedColumn = DirectCast(selected.Tag, Column)
            Using dlgWidth As New FrmWidth(selectedColumn.Width, selectedColumn.HeaderTextWidth)
                Dim result = dlgWidth.ShowDialog
                If (result = DialogResult.OK) Then
                    ' This is the instance passed to ColumnAdded, so the print class sees the new
                    ' width without another call.
                    selectedColumn.Width = dlgWidth.NewValue
                    selected.SubItems(1).Text = selectedColumn.Width
                    PpcPreview.InvalidatePreview()
                End If
            End Using
        End If
    End Sub
#End Region
#Region "Document end print"
    Private Sub PrintDoc_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDoc.EndPrint
        LstWarnings.Items.Clear()
        ' The list is rebuilt after every print run, so it shows only the latest run's messages;
        ' image 2 is the error icon and 1 the information icon.
        For Each msg As PrintMessage In PrintDoc.Messages
            If msg.Warning Then LstWarnings.Items.Add(msg.Text, 2) Else LstWarnings.Items.Add(msg.Text, 1)
        Next
        ' Mono's preview shows a print-status window that keeps the keyboard after it hides.
        Me.Focus()
    End Sub
#End Region
#Region "Toolbar Items"
    Private Sub TlbColumnsRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbColumnsRemove.Click
        'remove the column and reinvalidate
        If LstColumns.SelectedItems.Count <> 0 Then
            ' Done before Remove, because afterwards SelectedItems(0) no longer refers to this
            ' item.
            ColumnRemoved(DirectCast(LstColumns.SelectedItems(0).Tag, Column))
            LstColumns.SelectedItems(0).Remove()
            PpcPreview.InvalidatePreview()
        End If
    End Sub
    Private Sub TlbColumnsMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbColumnsMoveUp.Click
        If LstColumns.SelectedItems.Count <> 0 Then
            Dim selected = LstColumns.SelectedItems.Item(0)
            If selected.Index <> 0 Then
                ' Index is read before Remove, since a removed item no longer has a valid index.
                Dim insertIndex = selected.Index
                selected.Remove()
                ColumnMoved(DirectCast(selected.Tag, Column), -1)
                LstColumns.Items.Insert(insertIndex - 1, selected)
                PpcPreview.InvalidatePreview()
            End If
        End If
    End Sub
    Private Sub TlbColumnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbColumnMoveDown.Click
        If LstColumns.SelectedItems.Count <> 0 Then
            Dim selected = LstColumns.SelectedItems.Item(0)
            ' The last item cannot move further down.
            If selected.Index <> LstColumns.Items.Count - 1 Then
                Dim insertIndex = selected.Index
                selected.Remove()
                ColumnMoved(DirectCast(selected.Tag, Column), 1)
                LstColumns.Items.Insert(insertIndex + 1, selected)
                PpcPreview.InvalidatePreview()
            End If
        End If
    End Sub
    Private Sub TlbReportSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbReportSave.Click
        Me.SaveReport()
    End Sub
    Private Sub TlbReportNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbReportNew.Click
        Me.NewReport()
    End Sub
    '-------------
    Private Sub TlbReportOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbReportOpen.Click
        LoadReport()
    End Sub
    '-------------
    Private Sub Landscape()
        ' The two buttons act as a radio pair; clicking the checked one does nothing and causes no
        ' redraw.
        If Not TlbReportLandscape.Checked Then
            PpcPreview.Document.DefaultPageSettings.Landscape = True
            TlbReportPortrait.Checked = False
            TlbReportLandscape.Checked = True
            PpcPreview.InvalidatePreview()

        End If
    End Sub
    Private Sub Portrait()
        If Not TlbReportPortrait.Checked Then
            PpcPreview.Document.DefaultPageSettings.Landscape = False
            TlbReportLandscape.Checked = False
            TlbReportPortrait.Checked = True
            PpcPreview.InvalidatePreview()
        End If
    End Sub
    '-------------
    Private Sub TestMode()
        ' Nothing assigned to a Char gives ChrW(0), which turns the dot padding off.
        If TlbReportTestMode.Checked Then PrintDoc.PadChar = "."c Else PrintDoc.PadChar = Nothing
        PpcPreview.InvalidatePreview()
    End Sub
    Private Sub PrintReportEvent()
        Print()
    End Sub
    '------------
    Private Sub TitleChanged()
        ' Needs PrintDoc to be assigned before the title is edited or loaded.
        PrintDoc.Title = TxtTitle.Text
    End Sub
    '-----------
    Private Sub AutomaticZoom()
        PpcPreview.AutoZoom = True
    End Sub
    Private Sub PpcPreviewFocus()
        ' Focusing on mouse enter lets the preview take keyboard and wheel input without being
        ' clicked first.
        PpcPreview.Focus()
    End Sub
#End Region

End Class
End Namespace
