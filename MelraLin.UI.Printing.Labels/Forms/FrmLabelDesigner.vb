' Keeps a LabelTemplate and a LabelDocument in step and shows that document in a print preview
' control. Editing controls write into the template (text, font, sheet) or straight into the
' document (sheet, start offset, test mode), and most edits end with InvalidatePreview so the
' preview redraws. Assigning a new template through the LabelTemplate property pushes its sheet to
' the document and refreshes the sheet, font and text boxes. The constructor must call
' InitializeComponent before it wires handlers, zoom tags and the language list, because all of
' those touch designer-created controls. Print shows a printer dialog over the same document the
' preview uses.
Imports MelraLin.Printing.Labels.Sheets
Imports MelraLin.Printing.Labels.PrintDocuments
Imports MelraLin.UI.Printing.Labels.IO
Imports MelraLin.UI.Printing.Labels.LabelPrinters
Imports MelraLin.UI.Common.CountryInfo.Helpers


Namespace Forms
Public MustInherit Class FrmLabelDesigner

    ''' <summary>
    ''' Created at construction so the constructor can already read its Font, before any template is
    ''' loaded or assigned.
    ''' </summary>
    Protected WithEvents _labelTemplate As New LabelTemplate

    ''' <summary>
    ''' Gets or sets the LabelTemplate .
    ''' </summary>
    ''' <value>The LabelTemplate.</value>
    Public Property LabelTemplate() As LabelTemplate
        Get
            Return Me._labelTemplate
        End Get
        Set(ByVal value As LabelTemplate)
            ' The field is replaced first so that every read below, and any handler fired by the
            ' text box updates, sees the new template.
            Me._labelTemplate = value

            ' Notify the preview.
            Me.LabelDocument.LabelSheet = Me._labelTemplate.LabelSheet

            ' Set some values that are not included into the LabelTemplate themselves.
            Me.TxtFont.Text = Me._labelTemplate.Font.Name
            ' Setting this text raises TxtLabelContent_TextChanged, which writes the same text
            ' back into the new template's LabelText.
            Me.TxtLabelContent.Text = Me._labelTemplate.LabelText

            ' Set the label sheet name, if it exists.
            If Not Me._labelTemplate.LabelSheet Is Nothing Then
                ' A template without a sheet still reaches the document unchanged above; only the
                ' text box needs this Nothing check.
                Me.TxtLabelSheet.Text = Me._labelTemplate.LabelSheet.Name
            Else
                Me.TxtLabelSheet.Text = Nothing
            End If

            ' Redrawn last, after the document and every text box hold the new template's values.
            Me.PpcPreview.InvalidatePreview()
        End Set
    End Property

    ''' <summary>
    ''' Gets the number of copies.
    ''' </summary>
    ''' <value>The number of copies.</value>
    Protected ReadOnly Property NumberOfCopies() As Integer
        Get
            ' NupCopies.Value is a Decimal, so CType converts it to a whole Int32 count.
            Return CType(Me.NupCopies.Value, Int32)
        End Get
    End Property

    ''' <summary>
    ''' If created from the code, use this method to print the labels.
    ''' </summary>
    Public Sub Print()
        Dim printer As New PrintDialog
        ' The extended dialog style is needed for the print dialog to appear on 64-bit Windows.
        printer.UseEXDialog = True
        ' Disables choosing a page range, so the whole document is always printed.
        printer.AllowSomePages = False
        ' Hmm... do you really want to be able to print it multiple times
        ' when created inside your code?

        printer.Document = Me.LabelDocument

        ' On Cancel nothing changes and the document's print controller is left as it was.
        If printer.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Not through the preview's controller, which stays on the document: on the printer.
            Me.LabelDocument.PrintController = New System.Drawing.Printing.StandardPrintController
            Me.LabelDocument.Print()
        End If
    End Sub

    ''' <summary>
    ''' The same instance feeds both the preview control and the print dialog, so preview and
    ''' printout draw from identical settings.
    ''' </summary>
    Protected WithEvents LabelDocument As New LabelDocument


#Region "Language dependency"
    ''' <summary>
    ''' The key is the CmbLanguage item index; entries are added in the order the combo items are
    ''' built, so index i means code i.
    ''' </summary>
    Friend languageDict As New Dictionary(Of Int32, String)
#End Region

#Region "Toolbar handlers"

    ''' <summary>
    ''' Creates the designer and wires up its controls.
    ''' </summary>
    Public Sub New()
        ' Required for Windows Form Designer support.
        Me.InitializeComponent()

        ' Make sure the LabelDocument is assigned to the preview.
        Me.PpcPreview.Document = Me.LabelDocument
        ' Page 0 makes the preview open on the first page.
        Me.PpcPreview.StartPage = 0

        ' Adding some designer related values.
        ' I did not plug them into the LabelTemplate itself...
        Me.TxtFont.Text = LabelTemplate.Font.Name

        ' Control events handlers
        ' Toolbar

        ' Reports
        AddHandler TlbReportTestMode.Click, AddressOf TlbReportTestMode_Click
        ' These handlers are attached here rather than with Handles, so adding a Handles clause as
        ' well would make them run twice.
        AddHandler TlbReportPrint.Click, AddressOf TlbReportPrint_Click
        AddHandler TlbReportRefesh.Click, AddressOf TlbReportRefesh_Click
        AddHandler TlbReportZoomAuto.Click, AddressOf TlbReportZoomAuto_Click

        ' Preview
        AddHandler PpcPreview.MouseEnter, AddressOf PpcPreview_MouseEnter
        ' Mono's preview shows a print-status window that keeps the keyboard after it hides.
        AddHandler LabelDocument.EndPrint, Sub() Me.Focus()

        ' Controls on General
        AddHandler NupOffset.ValueChanged, AddressOf NupOffset_ValueChanged
        AddHandler NupOffset.KeyDown, AddressOf NupOffset_KeyDown
        AddHandler NupCopies.KeyDown, AddressOf NupCopies_KeyDown
        AddHandler TxtLabelContent.TextChanged, AddressOf TxtLabelContent_TextChanged
        AddHandler CmbLanguage.SelectedValueChanged, AddressOf CmbLanguage_SelectedValueChanged

        ' Zoom
        TlbReportZoom25.Tag = 0.25D
        TlbReportZoom50.Tag = 0.5D
        TlbReportZoom75.Tag = 0.75D
        TlbReportZoom100.Tag = 1D
        TlbReportZoom150.Tag = 1.5D
        TlbReportZoom200.Tag = 2D
        TlbReportZoom500.Tag = 5D

        ' ZoomPreview reads each item's Tag, so every zoom item needs a Tag set above; for example
        ' the 1.5D tag gives a zoom of 1.5.
        AddHandler TlbReportZoom25.Click, AddressOf ZoomPreview
        AddHandler TlbReportZoom75.Click, AddressOf ZoomPreview
        AddHandler TlbReportZoom50.Click, AddressOf ZoomPreview
        AddHandler TlbReportZoom100.Click, AddressOf ZoomPreview
        AddHandler TlbReportZoom150.Click, AddressOf ZoomPreview
        AddHandler TlbReportZoom200.Click, AddressOf ZoomPreview
        AddHandler TlbReportZoom500.Click, AddressOf ZoomPreview

        ' Create the menuTool on the toolbar on Content to insert a variable
        languageDict.Clear()
        languageDict.Add(0, "EN")
        languageDict.Add(1, "NL")
        languageDict.Add(2, "FR")
        languageDict.Add(3, "DE")
        languageDict.Add(4, "ES")
        For Each value As String In languageDict.Values
            If value = "EN" Then
                ' English is listed as the US country entry; the other codes are looked up as they
                ' stand.
                Me.CmbLanguage.Items.Add(CountryHelper.GetCountryByCode("US"))
                Continue For
            End If
            Me.CmbLanguage.Items.Add(CountryHelper.GetCountryByCode(value))

        Next
        ' Index 0 (English) stays selected when the UI culture matches none of the codes.
        Me.CmbLanguage.SelectedIndex = 0
        For i As Int32 = 0 To languageDict.Values.Count - 1
            ' Both sides are lowered before comparing; a Dutch UI culture gives "nl", which
            ' matches "NL" at index 1. Changing SelectedIndex fires the language handler attached
            ' earlier, so the preview is invalidated.
            If languageDict.Values(i).ToLower() = System.Threading.Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName.ToLower() Then
                Me.CmbLanguage.SelectedIndex = i
                Exit For
            End If
        Next

        Dim toolsToChangeEntity As New Dictionary(Of String, String)
        ' The menu caption is the dictionary key, so two equal resource strings would make Add
        ' throw on the duplicate key.
        toolsToChangeEntity.Add(My.Resources.LanguageRecourse.ToolTrim, "%TRIM_ROW%")
        toolsToChangeEntity.Add(My.Resources.LanguageRecourse.ToolUpper, "%UPPER_ROW%")
        toolsToChangeEntity.Add(My.Resources.LanguageRecourse.ToolLower, "%LOWER_ROW%")

        ' Each caption becomes an item under TlbColumnsToolsAdd whose Tag carries the placeholder
        ' token it inserts.
        AddEntityVariables(toolsToChangeEntity, Me.TlbColumnsToolsAdd)


    End Sub

#End Region

#Region "Designer handlers"
#Region "Insert variable"
    ''' <summary>
    ''' AutoZoom is switched off first so the preview keeps the fixed zoom instead of fitting the
    ''' page again; a sender that is not a ToolStripMenuItem makes DirectCast throw.
    ''' </summary>
    Private Sub ZoomPreview(ByVal sender As Object, ByVal e As EventArgs)
        ' Make sure AutoZoom is turned off:
        Me.PpcPreview.AutoZoom = False

        ' Zoom in or out:
        Me.PpcPreview.Zoom = CType(DirectCast(sender, ToolStripMenuItem).Tag, Double)
    End Sub

    Protected Sub InsertVariabele(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim insertMenu As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        ' Replaces the current selection, or inserts at the caret when nothing is selected; the
        ' TextChanged handler then copies the new text into the template.
        Me.TxtLabelContent.SelectedText = CType(insertMenu.Tag, String)
    End Sub

    ''' <summary>
    ''' Item text comes from each key and the inserted token from its value, which InsertVariabele
    ''' reads back from Tag.
    ''' </summary>
    Protected Sub AddEntityVariables(ByVal vars As Dictionary(Of String, String), ByVal parent As ToolStripDropDownButton)
        For Each column As KeyValuePair(Of String, String) In vars
            Dim entityMenu As New ToolStripMenuItem(column.Key, Nothing, _
                AddressOf InsertVariabele)
            entityMenu.Tag = column.Value

            parent.DropDownItems.Add(entityMenu)
        Next
    End Sub

#End Region

    'Events for controls form top to bottom '----------------------------------
    'General
#Region "General Area"
    Private Sub BtnBrowseLabelSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowseLabelSheet.Click
        Dim labelReader As New LabelBrowser()
        Dim sheet As LabelSheet = labelReader.BrowseLabelSheet()

        ' A Nothing sheet, such as when browsing is cancelled, leaves the document, template and
        ' offset untouched.
        If Not sheet Is Nothing Then
            Me.LabelDocument.LabelSheet = sheet
            Me.LabelTemplate.LabelSheet = sheet
            Me.TxtLabelSheet.Text = sheet.Name
            Me.PpcPreview.InvalidatePreview()

            ' Set the offset range:
            Me.NupOffset.Maximum = sheet.LabelsPerSheet()
            Me.NupOffset.Minimum = 1
            ' If the value actually changes, NupOffset_ValueChanged copies it to the document's
            ' StartLabelOffset.
            Me.NupOffset.Value = 1
        End If
    End Sub

    Private Sub BtnBrowseFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowseFont.Click
        Dim fntDig As New FontDialog()
        ' The dialog opens on the current font; on Cancel the template keeps that font.
        fntDig.Font = Me.LabelTemplate.Font
        If fntDig.ShowDialog() = DialogResult.OK Then
            LabelTemplate.Font = fntDig.Font
            Me.TxtFont.Text = Me.LabelTemplate.Font.Name
        End If
    End Sub
#End Region
#End Region

#Region "Toolbar to the bottom"
    'Toolbar to the bottom
#Region "ToolBar Reports"

    Private Sub TlbReportSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbReportSave.Click
        FileOperations.SaveLabelSheetTemplate(Me.LabelTemplate)
    End Sub

    Private Sub TlbReportOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbReportOpen.Click
        Dim template As LabelTemplate = FileOperations.LoadLabelSheetTemplate()

        ' Assigning through the property rather than the field makes the setter refresh the
        ' document, text boxes and preview.
        If Not template Is Nothing Then
            Me.LabelTemplate = template
        End If
    End Sub

    Private Sub TlbReportNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbReportNew.Click
        ' Goes through the property setter so all controls show the blank template's values.
        Me.LabelTemplate = New LabelTemplate()
    End Sub

    Private Sub TlbReportTestMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.TlbReportTestMode.Checked Then
            ' The document only reads the flag; the following invalidate redraws the preview with
            ' it.
            Me.LabelDocument.TestPage = True
        Else
            Me.LabelDocument.TestPage = False
        End If

        Me.PpcPreview.InvalidatePreview()
    End Sub

    Private Sub TlbReportPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Print()
    End Sub
    Private Sub TlbReportRefesh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.PpcPreview.InvalidatePreview()
    End Sub

    Private Sub TlbReportZoomAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The preview now sizes the page to fit until a fixed zoom item turns AutoZoom off again.
        Me.PpcPreview.AutoZoom = True
    End Sub

    Private Sub PpcPreview_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Moving focus to the preview on hover lets it receive keyboard and mouse-wheel input
        ' without a click.
        Me.PpcPreview.Focus()
    End Sub
#End Region

#Region "Copy generals to document"
    Private Sub NupOffset_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The offset reaches the document immediately, but the preview redraws only after Enter is
        ' pressed in this field.
        Me.LabelDocument.StartLabelOffset = CType(Me.NupOffset.Value, Int32)

    End Sub

    Private Sub NupOffset_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Me.PpcPreview.InvalidatePreview()
        End If
    End Sub

    Private Sub NupCopies_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter only redraws the preview; the copy count is read through NumberOfCopies, not
        ' pushed into the document here.
        If e.KeyCode = Keys.Enter Then
            Me.PpcPreview.InvalidatePreview()
        End If
    End Sub

    Private Sub TxtLabelContent_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Send it to the LabelTemplate:
        Me.LabelTemplate.LabelText = Me.TxtLabelContent.Text
    End Sub
#End Region

#Region "Language Area"

    ''' <summary>
    ''' The language choice only triggers a redraw here; this handler passes nothing to the document
    ''' or template.
    ''' </summary>
    Private Sub CmbLanguage_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Update the preview
        Me.PpcPreview.InvalidatePreview()
    End Sub

#End Region

#End Region


End Class

End Namespace
