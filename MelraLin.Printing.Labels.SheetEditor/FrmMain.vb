' Edits a collection of label sheet definitions held in labelMap. The collection is listed by
' category and name; the chosen sheet goes into a property grid and, through DocLabel, into the
' print preview. Sheets join labelMap either by opening a file, which copies each loaded sheet
' into an editable FriendlyLabelSheet, or by the add button. Every new entry passes through
' WatchSheet, so later edits rebuild the list and redraw the preview. Saving writes labelMap out,
' and Ctrl+S, Ctrl+O and Ctrl+P call the same routines as the toolbar.
Imports MelraLin.Printing.Labels.Content
Imports MelraLin.Printing.Labels.Sheets
Imports MelraLin.Printing.Labels.IO
Imports MelraLin.Printing.Labels.PrintDocuments

Public Class FrmMain


    ''' <summary>
    ''' Creates a new instance of the main window class.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TlbMainZoom25.Tag = 0.25D
        ' Each zoom item's Tag holds its factor as a Decimal, e.g. 0.5 for 50%, which ZoomPreview
        ' reads. A new zoom item needs both a Tag and a handler.
        TlbMainZoom50.Tag = 0.5D
        TlbMainZoom75.Tag = 0.75D
        TlbMainZoom100.Tag = 1D
        TlbMainZoom150.Tag = 1.5D
        TlbMainZoom200.Tag = 2D
        TlbMainZoom500.Tag = 5D

        AddHandler TlbMainPrint.Click, Sub() Print()
        ' Manual zoom turns AutoZoom off, so this item is the only way back to automatic fitting.
        AddHandler TlbMainZoomAuto.Click, Sub() PpcPreview.AutoZoom = True

        AddHandler TlbMainZoom25.Click, AddressOf ZoomPreview
        AddHandler TlbMainZoom75.Click, AddressOf ZoomPreview
        AddHandler TlbMainZoom50.Click, AddressOf ZoomPreview
        AddHandler TlbMainZoom100.Click, AddressOf ZoomPreview
        AddHandler TlbMainZoom150.Click, AddressOf ZoomPreview
        AddHandler TlbMainZoom200.Click, AddressOf ZoomPreview
        AddHandler TlbMainZoom500.Click, AddressOf ZoomPreview

        ' labelMap is still empty at this point, so this only clears the list.
        LoadTreeview()

    End Sub

    ''' <summary>
    ''' The sheets being edited. List items keep these same objects in their Tag, so edits in the
    ''' property grid change the entries here directly.
    ''' </summary>
    Private labelMap As New List(Of FriendlyLabelSheet)

    Public Sub Print()
        ' Attaching DocLabel lets the printer and settings chosen in the dialog apply to it, and
        ' printing is always the whole document.
        Dim dlgPrint As New PrintDialog() With {.UseEXDialog = True, .AllowSomePages = False, .Document = DocLabel}
        If dlgPrint.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Not through the preview's controller, which stays on the document: on the printer.
            DocLabel.PrintController = New System.Drawing.Printing.StandardPrintController
            DocLabel.Print()
        End If
    End Sub

    Private Sub ZoomPreview(sender As Object, e As EventArgs)
        PpcPreview.AutoZoom = False
        ' The sender must be one of the zoom menu items. A Tag of 1.5D becomes Zoom 1.5.
        PpcPreview.Zoom = CDbl(CType(sender, ToolStripMenuItem).Tag)
    End Sub

#Region "Storage"

    Private Sub Save() Handles TlbMainSave.Click
        Dim strFile As String = LabelIO.SaveLabelSheet
        ' A null, empty or blank path writes nothing.
        If Not String.IsNullOrWhiteSpace(strFile) Then
            Dim writer As New LabelWriter
            writer.writeXML(labelMap, strFile)
        End If
    End Sub

    Private Sub Open() Handles TlbMainOpen.Click
        Dim strFile As String = LabelIO.OpenLabelSheet
        Dim reader As New MelraLin.Printing.Labels.IO.LabelReader
        If Not String.IsNullOrWhiteSpace(strFile) Then
            ' Opening replaces the whole collection rather than merging into it.
            labelMap.Clear()
            Dim map As IEnumerable(Of MelraLin.Printing.Labels.Sheets.LabelSheet) = reader.Load(strFile)

            For Each sheet As LabelSheet In map
                ' Each loaded sheet is copied field by field into an editable wrapper. Note that
                ' Margins is stored as PageMargins.
                Dim nsheet As New FriendlyLabelSheet
                nsheet.Name = sheet.Name
                nsheet.Category = sheet.Category
                nsheet.Label = sheet.Label
                nsheet.LabelColumnSpacing = sheet.LabelColumnSpacing
                nsheet.LabelRowSpacing = sheet.LabelRowSpacing
                nsheet.Columns = sheet.Columns
                nsheet.Rows = sheet.Rows
                nsheet.PageMargins = sheet.Margins
                labelMap.Add(nsheet)
                WatchSheet(nsheet)
            Next

            LoadTreeview()

        End If
    End Sub

#End Region

    Private Sub LoadTreeview()
        LstSheets.Items.Clear()

        ' Sorted by category first, then name: ("A","Z") comes before ("B","A").
        Dim sheets = From l In labelMap Order By l.Category, l.Name

        For Each map As FriendlyLabelSheet In sheets
            Dim item As New ListViewItem
            ' Category fills the first column and name the second. Tag carries the sheet object
            ' that the selection and delete handlers read back.
            item.Name = map.Name
            item.Text = map.Category
            item.SubItems.Add(map.Name)
            item.Tag = map
            item.ImageIndex = 0

            LstSheets.Items.Add(item)
        Next
    End Sub

    ''' <summary>
    ''' Keeps the list and the preview in step with a sheet's edits; called once for each sheet that
    ''' joins labelMap.
    ''' </summary>
    Private Sub WatchSheet(map As FriendlyLabelSheet)
        ' A rename rebuilds the list and then applies the ListView's own sort on top of the query
        ' order.
        AddHandler map.NameChanged, Sub()
                                        LoadTreeview()
                                        LstSheets.Sort()
                                    End Sub
        AddHandler map.CategoryChanged, Sub() LoadTreeview()
        ' The grid and preview switch to the sheet that raised the event, rebuilding its
        ' LabelSheet each time.
        AddHandler map.LabelApperanceChanged, Sub(obj, ee)


            PgdSheetProperties.SelectedObject = obj
            DocLabel.LabelSheet = CType(obj, FriendlyLabelSheet).ToLabelSheet
            PpcPreview.InvalidatePreview()

        End Sub
    End Sub

    Private Sub AddNewLabelSHeet() Handles TlbMainAddNewLabel.Click
        Dim newSheet As New FriendlyLabelSheet
        ' Defaults give two columns by four rows of 250 by 125 labels.
        newSheet.Label = New Size(250, 125)
        newSheet.LabelColumnSpacing = 10
        newSheet.LabelRowSpacing = 100
        newSheet.Columns = 2
        newSheet.Rows = 4
        newSheet.Name = "New label"
        labelMap.Add(newSheet)
        WatchSheet(newSheet)
        LoadTreeview()
        ' The new sheet is shown at once in the grid and preview without being selected in the
        ' list.
        LoadLabelsheet(newSheet)
    End Sub

    Private Sub DeleteLabel(sheet As FriendlyLabelSheet)
        ' The preview is cleared only when the deleted sheet is the one currently displayed.
        If PgdSheetProperties.SelectedObject Is sheet Then
            PgdSheetProperties.SelectedObject = Nothing
            DocLabel.LabelSheet = Nothing
            PpcPreview.InvalidatePreview()
        End If
        labelMap.Remove(sheet)
    End Sub

    Private Sub LoadLabelsheet(sheet As FriendlyLabelSheet)
        PgdSheetProperties.SelectedObject = sheet
        Dim label As LabelSheet = sheet.ToLabelSheet
        DocLabel.LabelSheet = label
        ' Every sheet opened for editing is rendered as a test page.
        DocLabel.TestPage = True
        PpcPreview.InvalidatePreview()
    End Sub
    Private Sub FrmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.S Then
            Save()
        ElseIf e.Control AndAlso e.KeyCode = Keys.O Then
            Open()
        ElseIf e.Control AndAlso e.KeyCode = Keys.P Then
            Print()
        End If
    End Sub

    Private Sub LstSheets_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstSheets.SelectedIndexChanged
        ' With nothing selected, the grid and preview keep showing the last sheet.
        If LstSheets.SelectedItems.Count = 0 Then
        Else
            If TypeOf LstSheets.SelectedItems(0).Tag Is FriendlyLabelSheet Then
                LoadLabelsheet(CType(LstSheets.SelectedItems(0).Tag, FriendlyLabelSheet))
            End If
        End If
    End Sub


    Private Sub CmdLabelSheetDelete_Click(sender As Object, e As EventArgs) Handles CmdLabelSheetDelete.Click
        If LstSheets.SelectedItems.Count <> 0 Then
            DeleteLabel(CType(LstSheets.SelectedItems(0).Tag, FriendlyLabelSheet))
            ' Only the list item is removed, with no rebuild, since the sheet is already gone from
            ' labelMap.
            LstSheets.SelectedItems(0).Remove()
        End If
    End Sub

    Private Sub LstSheets_KeyDown(sender As Object, e As KeyEventArgs) Handles LstSheets.KeyDown
        If e.KeyCode = Keys.Delete And LstSheets.SelectedItems.Count <> 0 Then
            DeleteLabel(CType(LstSheets.SelectedItems(0).Tag, FriendlyLabelSheet))
            LstSheets.SelectedItems(0).Remove()
        End If
    End Sub
End Class
