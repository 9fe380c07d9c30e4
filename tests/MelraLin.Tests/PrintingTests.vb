Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml
Imports MelraLin.Domain.Entities
Imports MelraLin.Printing.Labels.IO
Imports MelraLin.Printing.Labels.Sheets
Imports MelraLin.UI.Printing.Labels.LabelPrinters
Imports Xunit

''' <summary>
''' The printing plug-ins (reports, labels on sheets, label printer) on records built
''' here. Printing and previews need a printer: the CUPS PDF queue (scripts/printer-queue.sh; PDFs
''' in $PDF_OUT, default /tmp/melralin-pdf).
''' </summary>
Public Class PrintingTests

    ''' <summary>
    ''' Where the PDF queue writes its files: PDF_OUT when it is set, otherwise the default folder.
    ''' </summary>
    Private Shared ReadOnly PdfFolder As String = If(Environment.GetEnvironmentVariable("PDF_OUT"), "/tmp/melralin-pdf")

    ''' <summary>
    ''' Gives each test a fresh country-info database; some tests call it only for that.
    ''' </summary>
    Private Shared Function TempFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        System.IO.Directory.CreateDirectory(dir)
        MelraLin.UI.Common.CountryInfo.Connection.DatabaseLocation = Path.Combine(dir, "CountryInfo.db")
        Return dir
    End Function

    ''' <summary>
    ''' The format "{0:00}" pads the number, so i = 3 gives "Zwart03" at Kerkstraat 3, and name
    ''' order matches number order up to 99.
    ''' </summary>
    Private Shared Function Contacts(ByVal count As Integer) As List(Of Contact)
        Return Enumerable.Range(1, count).Select(Function(i) New Contact With {.Firstname = "Anna", .Lastname = String.Format("Zwart{0:00}", i),
            .DefaultAddress = New Address With {.Street = "Kerkstraat", .Number = CStr(i), .City = "Zwolle", .Country = "NL"}}).ToList()
    End Function

    ''' <summary>
    ''' Reads a sheet file embedded in the label-printing assembly and returns the one sheet whose
    ''' name starts with name; Single throws on no match or on more than one.
    ''' </summary>
    Private Shared Function EmbeddedSheet(ByVal file As String, ByVal name As String) As LabelSheet
        Dim doc As New XmlDocument
        doc.Load(GetType(MelraLin.UI.Printing.Labels.LabelBrowser).Assembly.GetManifestResourceStream("MelraLin.UI.Printing.Labels." & file))
        Return New LabelReader().Load(doc).Single(Function(s) s.Name.StartsWith(name))
    End Function

    ' Runs action while a timer answers the modal dialogs it opens: a file dialog gets the file
    ' name, then the accept button is clicked.
    Friend Shared Sub AnsweringDialogs(ByVal action As Action, Optional ByVal fileName As String = Nothing)
        ' HashSet.Add returns False for a form already handled, so a dialog that stays open over
        ' several ticks is answered once.
        Dim answered As New HashSet(Of Form)
        Using t As New Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       ' Only modal forms with an accept button are answered.
                                       If f.Modal AndAlso f.AcceptButton IsNot Nothing AndAlso answered.Add(f) Then
                                           ' Only when a file name is given: it is typed into each
                                           ' editable drop-down combo box of the dialog, searched
                                           ' through all nested controls.
                                           For Each box In AllControls(f).OfType(Of ComboBox).Where(Function(c) fileName IsNot Nothing AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                               box.Text = fileName
                                           Next
                                           f.AcceptButton.PerformClick()
                                       End If
                                   Next
                               End Sub
            t.Start()
            ' The action runs on this thread; the modal dialogs it opens run their own message
            ' loops, which is where the timer ticks.
            action()
        End Using
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        ' Pre-order and recursive: each control comes before its children, down to any depth.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ' Whether a PDF the queue wrote after since holds every expected word (waits up to 30 s).
    Friend Shared Function Printed(ByVal since As DateTime, ByVal ParamArray expected As String()) As Boolean
        ' 60 tries with 500 ms between them gives the 30 s.
        For attempt As Integer = 1 To 60
            ' Only PDFs written at or after since are read; pdftotext writes the text to its
            ' standard output ("-").
            For Each pdf In New DirectoryInfo(PdfFolder).GetFiles("*.pdf").Where(Function(f) f.LastWriteTimeUtc >= since)
                Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim text As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                ' All the words must appear in one PDF; words spread over two PDFs don't count.
                If expected.All(Function(w) text.Contains(w)) Then Return True
            Next
            Threading.Thread.Sleep(500)
        Next
        ' No matching PDF in 30 s gives False, which fails the caller's Assert.True.
        Return False
    End Function

    <UiFact>
    Public Sub AddressAndPhoneListsAndCustomReportPrintTheRecords()
        TempFolder()
        ' One start time for the whole test; each check looks for words that only its own report
        ' contains.
        Dim since As DateTime = DateTime.UtcNow.AddSeconds(-1)

        ' The print dialog's accept button is clicked by the timer; no file name is needed.
        AnsweringDialogs(Sub() Call New MelraLin.UI.Printing.Reports.PrintRoutines.AddressReportContacts().Print(Contacts(3)))
        Assert.True(Printed(since, "Address list", "Anna Zwart01", "Anna Zwart03", "Kerkstraat"))

        Dim companies As New List(Of Company) From {New Company With {.Name = "Acme Lijsten", .Phone = "038-1234567"}}
        AnsweringDialogs(Sub() Call New MelraLin.UI.Printing.Reports.PrintRoutines.PhoneReportCompanies().Print(companies))
        Assert.True(Printed(since, "Phone list", "Acme Lijsten", "038-1234567"))

        ' The custom report: the designer's last-name column and a title.
        Using designer As New MelraLin.UI.Printing.Reports.Forms.FrmContactReportDesigner
            designer.Entities = Contacts(2)
            ' The add-column drop-down is found by name in all tool strips; its item whose Tag is
            ' the "LastName" column is clicked.
            Dim add = AllControls(designer).OfType(Of ToolStrip).SelectMany(Function(s) s.Items.OfType(Of ToolStripDropDownButton)).First(Function(b) b.Name = "TlbColumnsAdd")
            add.DropDownItems.Cast(Of ToolStripItem).First(Function(i) CType(i.Tag, MelraLin.UI.Printing.Reports.Entities.Column).Name = "LastName").PerformClick()
            AllControls(designer).First(Function(c) c.Name = "TxtTitle").Text = "Eigen lijst"
            ' Printed as in the program: after the preview has shown the report.
            designer.Show()
            ' Refresh paints the preview before Print.
            designer.Refresh()
            AnsweringDialogs(AddressOf designer.Print)
        End Using
        Assert.True(Printed(since, "Eigen lijst", "Zwart01", "Zwart02"))
    End Sub

    <UiFact>
    Public Sub LabelSheetFromTheEmbeddedFileTakesItsLabelsPerPageWithTheFilledText()
        TempFolder()
        Dim since As DateTime = DateTime.UtcNow.AddSeconds(-1)
        Using designer As New MelraLin.UI.Printing.Labels.Forms.FrmContactLabelDesigner
            ' 25 contacts, more than one sheet holds, so the print runs onto a second page.
            designer.Entities = Contacts(25)
            ' %UPPER_ROW% on the city row prints that row in capitals, which is why "ZWOLLE" is
            ' expected.
            designer.LabelTemplate = New LabelTemplate With {.LabelSheet = EmbeddedSheet("Avery.xml", "L7160"),
                .LabelText = "%CON_FULLNAME%" & vbCrLf & "%CON_ADR_CITY%%UPPER_ROW%" & vbCrLf & "%CON_ADR_COUNTRY%"}
            AllControls(designer).OfType(Of ComboBox).First(Function(c) c.Name = "CmbLanguage").SelectedIndex = 1
            ' Printed as in the program: after the preview has shown the labels.
            designer.Show()
            designer.Refresh()
            ' pdftotext puts a form feed, ChrW(12), between pages, so ChrW(12) followed by "Anna
            ' Zwart22" shows that label 22 opens page two.
            AnsweringDialogs(AddressOf designer.Print)
        End Using
        ' 21 labels (3 x 7) on the first page, the second starts with the 22nd; country names in Dutch.
        Assert.True(Printed(since, "Anna Zwart01", ChrW(12) & "Anna Zwart22", "Anna Zwart25" & vbLf & "ZWOLLE" & vbLf & "Nederland"))
    End Sub

    <UiFact>
    Public Sub LabelFileIsSavedAndLoadedAgain()
        Dim path As String = System.IO.Path.Combine(TempFolder(), "adres.lbl")
        ' A bold serif font, so both the font name and the bold style can be checked after the
        ' file is loaded.
        Dim template As New LabelTemplate With {.LabelSheet = EmbeddedSheet("DECAdry.xml", "70 x 37"), .LabelText = "%CON_FULLNAME%" & vbCrLf & "%CON_ADR_CITY%", .Font = New Font(FontFamily.GenericSerif, 10, FontStyle.Bold)}
        ' The path is typed into the save dialog.
        AnsweringDialogs(Sub() MelraLin.UI.Printing.Labels.IO.FileOperations.SaveLabelSheetTemplate(template), path)

        Dim back As LabelTemplate = MelraLin.UI.Printing.Labels.IO.FileOperations.LoadLabelSheetTemplate(path)
        ' The sheet's name and its count of 24 labels come back from the file along with the text
        ' and font.
        Assert.Equal({template.LabelText, template.Font.Name, "True", "70 x 37 mm (24)", "24"},
                     {back.LabelText, back.Font.Name, back.Font.Bold.ToString(), back.LabelSheet.Name, back.LabelSheet.LabelsPerSheet().ToString()})
    End Sub

    <UiFact>
    Public Sub LabelPrinterReceivesOneFilledLabelPerRecord()
        Dim dir As String = TempFolder()
        Dim labelFile As String = Path.Combine(dir, "adres.label")
        ' A minimal label file with two placeholders, each in a String element, which the print
        ' fills per contact.
        File.WriteAllText(labelFile, "<DieCutLabel><ObjectInfo><TextObject><StyledText><Element><String>%CON_FULLNAME%</String></Element>" &
                                     "<Element><String>%CON_ADR_CITY%</String></Element></StyledText></TextObject></ObjectInfo></DieCutLabel>")
        ' These variables name the label printer and the folder the printed labels go to; Finally
        ' clears them even when the print fails.
        Environment.SetEnvironmentVariable("MELRALIN_LABELPRINTERS", "LabelWriter 450")
        Environment.SetEnvironmentVariable("MELRALIN_LABELOUT", Path.Combine(dir, "printed"))
        Try
            ' The label file path goes into the dialog that asks for the label file.
            AnsweringDialogs(Sub() Call New MelraLin.UI.Printing.DymoLabels.PrintRoutines.DymoLabelContacts().Print(Contacts(3)), labelFile)
        Finally
            Environment.SetEnvironmentVariable("MELRALIN_LABELPRINTERS", Nothing)
            Environment.SetEnvironmentVariable("MELRALIN_LABELOUT", Nothing)
        End Try

        ' One file per contact, each named after the printer; name order gives labels(0) for
        ' Zwart01 and labels(2) for Zwart03.
        Dim labels = New DirectoryInfo(Path.Combine(dir, "printed")).GetFiles("LabelWriter 450-*.label").OrderBy(Function(f) f.Name).Select(Function(f) File.ReadAllText(f.FullName)).ToList()
        Assert.Equal(3, labels.Count)
        Assert.Contains("<String>Anna Zwart03</String>", labels(2))
        Assert.Contains("<String>Zwolle</String>", labels(0))
    End Sub

End Class
