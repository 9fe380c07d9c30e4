Imports System.IO
Imports System.Reflection
Imports ClosedXML.Excel
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Export
Imports Xunit
Imports W = DocumentFormat.OpenXml.Wordprocessing

Public Class ExportTests

    ''' <summary>What the program handed to xdg-open, a line each.</summary>
    Friend Shared ReadOnly Opened As String = Path.Combine(NewFolder(), "opened.txt")

    Shared Sub New()
        ' Opening the written file or folder, or a link, finds an xdg-open that only writes down what it got.
        Dim bin = NewFolder()
        ' The script appends its first argument as one line to Opened. The path sits inside single
        ' quotes, so the shell takes it literally.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & Opened & "'" & vbLf)
        ' WaitForExit makes sure the script is executable before any export can call it.
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        ' Putting the folder first on PATH makes this script win over any xdg-open already
        ' installed.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' The CountryInfo database points at a file in a fresh, empty folder rather than one in
        ' the test output folder.
        UI.Common.CountryInfo.Connection.DatabaseLocation = Path.Combine(NewFolder(), "CountryInfo.db")
    End Sub

    Private Shared Function NewFolder() As String
        ' GetRandomFileName gives a new name on each call, so every caller gets its own empty
        ' folder. The folder is created before it is returned.
        Dim dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' Runs the plug-in typeName on ents as ExportController does, answering the dialogs in the order
    ''' they open; the progress form closes by itself.
    ''' </summary>
    Private Shared Sub RunExport(Of T As EntityBase)(typeName As String, ents As T(), ParamArray answers As Action(Of Form)())
        ' Set from inside the timer handler and rethrown after Export returns, wrapped with the
        ' title of the form that failed.
        Dim failure As Exception = Nothing
        Dim ctrl As New ExportController(Of T)(ents)
        ' LoadPlugins scans the folder of the test assembly. Single fails unless exactly one
        ' plug-in has the given type name.
        Dim plugin = ctrl.LoadPlugins(Path.GetDirectoryName(GetType(ExportTests).Assembly.Location)).Single(Function(p) p.GetType().Name = typeName)
        Dim pending As New Queue(Of Action(Of Form))(answers)
        ' HashSet.Add returns False for a form already handled. The timer fires every 50 ms while
        ' a form stays open, so this gives each form exactly one answer.
        Dim answered As New HashSet(Of Form)
        ' A Windows Forms timer ticks through the UI message loop. That loop keeps running inside
        ' the modal dialogs Export shows, so the handler can reach them.
        Using timer As New Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    ' The list is copied first because an answer can close forms and change
                    ' OpenForms during the loop.
                    For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                        ' Skips hidden forms, forms owned by another thread and the progress form,
                        ' so only the dialogs use up answers.
                        If f.Visible AndAlso Not f.InvokeRequired AndAlso f.GetType().Name <> "FrmSimpleProgessBar" AndAlso answered.Add(f) Then
                            Try
                                ' If more forms open than answers were given, Dequeue throws
                                ' InvalidOperationException. That is caught below and reported
                                ' like any failed answer.
                                pending.Dequeue()(f)
                            Catch ex As Exception
                                failure = New Exception("Answering " & f.Text, ex)
                                ' Closing the form ends its modal loop, so Export can return and
                                ' the failure can be rethrown.
                                f.Close()
                            End Try
                        End If
                    Next
                End Sub
            timer.Start()
            ctrl.Export(plugin)
        End Using
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>
    ''' Runs typeName with answers that lead to a target under /proc, which can't be written: the
    ''' export ends in an error message, and nothing is opened.
    ''' </summary>
    Private Shared Sub ExportFailsWithAMessage(Of T As EntityBase)(typeName As String, ents As T(), ParamArray answers As Action(Of Form)())
        Dim message As String = Nothing
        ' Added as the last answer. It takes the title of the message box that follows the failed
        ' write and closes the box.
        Dim closeMessage As Action(Of Form) = Sub(f)
                                                  message = f.Text
                                                  f.Close()
                                              End Sub
        RunExport(typeName, ents, answers.Concat({closeMessage}).ToArray())
        ' A message title was recorded, which shows that one more form opened after all the given
        ' answers were used.
        Assert.NotNull(message)
        ' Opened does not exist until something has been opened, so a missing file counts as empty
        ' text.
        Assert.DoesNotContain("/proc", If(File.Exists(Opened), File.ReadAllText(Opened), ""))
    End Sub

    Private Shared Function Ctl(Of C As Control)(f As Form, name As String) As C
        ' Find with True also searches nested containers, and Single requires exactly one control
        ' with that name.
        Return DirectCast(f.Controls.Find(name, True).Single(), C)
    End Function

    Private Shared ReadOnly ClickOk As Action(Of Form) = Sub(f) Ctl(Of Button)(f, "BtnOk").PerformClick()

    ''' <summary>Types path into a file dialog and confirms it.</summary>
    Friend Shared Function FileAnswer(path As String) As Action(Of Form)
        Return Sub(f)
                   ' The form passed in is the dialog's window. Its private owner field leads to
                   ' the FileDialog, whose private combo box and button are then used as a user
                   ' would use them.
                   Dim dlg = f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                   DirectCast(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg), ComboBox).Text = path
                   DirectCast(GetType(FileDialog).GetField("openSaveButton", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Chooses folder in a folder dialog.</summary>
    Private Shared Function FolderAnswer(folder As String) As Action(Of Form)
        Return Sub(f)
                   ' The FolderBrowserDialog is reached the same way. Setting DialogResult to OK
                   ' on its window closes it with the chosen path.
                   DirectCast(f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), FolderBrowserDialog).SelectedPath = folder
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    Private Shared Function Contacts() As Contact()
        ' Ann has a default e-mail and Bob has none, so exports see a contact with an e-mail and
        ' one without.
        Dim ann As New Contact With {.Firstname = "Ann", .Lastname = "Smith", .Phone = "111"}
        ann.DefaultEmail = New Email With {.Email = "ann@example.org"}
        Return {ann, New Contact With {.Firstname = "Bob", .Lastname = "Jones", .Phone = "222"}}
    End Function

    Private Shared Function Companies() As Company()
        Dim acme As New Company With {.Name = "Acme", .Branche = "Tools", .Phone = "123"}
        acme.DefaultEmail = New Email With {.Email = "info@acme.example"}
        ' The default address is also added to Emails, next to a second address, so Acme has two
        ' e-mails and Globex has none.
        acme.Emails.Add(acme.DefaultEmail)
        acme.Emails.Add(New Email With {.Email = "sales@acme.example"})
        Return {acme, New Company With {.Name = "Globex", .Branche = "Energy", .Phone = "456"}}
    End Function

    <UiFact>
    Public Sub ContactsToCsv_HeaderAndALinePerContact()
        Dim dir = NewFolder()
        Dim header As String = Nothing
        Dim fields As Action(Of Form) = Sub(f)
                                            Dim items = Ctl(Of ListView)(f, "LstFields").Items
                                            ' Items 1 and 3 are ticked. Each exported value,
                                            ' header included, is followed by the delimiter, which
                                            ' gives the trailing comma.
                                            items(1).Checked = True
                                            items(3).Checked = True
                                            header = items(1).Text & "," & items(3).Text & ","
                                            ClickOk(f)
                                        End Sub
        Dim comma As Action(Of Form) = Sub(f)
                                           Ctl(Of TextBox)(f, "TxtDelimiter").Text = ","
                                           ClickOk(f)
                                       End Sub
        Dim ents = Contacts()
        ' The comma inside the last name makes the CSV writer quote that field, giving Bob,"Jones,
        ' Jr", as the third line.
        ents(1).Lastname = "Jones, Jr"
        RunExport("ExportContactsCSV", ents, fields, comma, FileAnswer(Path.Combine(dir, "contacts.csv")))

        ' GetFiles(dir).Single also checks that exactly one file was written.
        Assert.Equal({header, "Ann,Smith,", "Bob,""Jones, Jr"","}, File.ReadAllLines(IO.Directory.GetFiles(dir).Single()))

        ' The answers are the same, but the target is under /proc, so the write fails.
        ExportFailsWithAMessage("ExportContactsCSV", ents, fields, comma, FileAnswer("/proc/contacts.csv"))
    End Sub

    <UiFact>
    Public Sub CompaniesToExcel_TheTickedCompanyFieldsInARowPerCompany()
        Dim dir = NewFolder()
        ' ClickOk accepts the field dialog with its preset ticks. The file dialog then gets the
        ' workbook path.
        RunExport("ExportCompaniesExcel", Companies(), ClickOk, FileAnswer(Path.Combine(dir, "companies.xlsx")))

        Using wb As New XLWorkbook(IO.Directory.GetFiles(dir).Single())
            Dim ws = wb.Worksheet(1)
            ' Row 1 holds the title and row 2 the six column headings. Rows 3 and 4 hold the
            ' companies, and Acme's third cell is empty. An empty row 5 shows that no more rows
            ' were written.
            Assert.StartsWith("Adressen Programma Pro", ws.Cell(1, 1).GetString())
            Assert.Equal(6, ws.Row(2).CellsUsed().Count())
            Assert.Equal({"Acme", "Tools", "", "123"}, Enumerable.Range(1, 4).Select(Function(c) ws.Cell(3, c).GetString()))
            Assert.Equal("Globex", ws.Cell(4, 1).GetString())
            Assert.True(ws.Cell(5, 1).IsEmpty())
        End Using
    End Sub

    <UiFact>
    Public Sub ContactsToWord_ADocumentPerContact()
        Dim dir = NewFolder()
        ' The first dialog is accepted as shown, and then the folder dialog picks where the
        ' documents go.
        RunExport("ExportContactsWord", Contacts(), ClickOk, FolderAnswer(dir))

        ' Each contact gets one document, named with its first and last name.
        Assert.Equal({"Ann Smith.docx", "Bob Jones.docx"}, IO.Directory.GetFiles(dir).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        Using doc = WordprocessingDocument.Open(Path.Combine(dir, "Ann Smith.docx"), False)
            Dim text = doc.MainDocumentPart.Document.Body.InnerText
            Assert.Contains("Personal data", text)
            Assert.Contains("Ann Smith", text)
            Assert.Contains("ann@example.org", text)
            ' The document has exactly one header part, and it holds the contact's full name.
            Assert.Equal("Ann Smith", doc.MainDocumentPart.HeaderParts.Single().Header.InnerText)
        End Using

        ExportFailsWithAMessage("ExportContactsWord", Contacts(), ClickOk, FolderAnswer("/proc"))
    End Sub

    <UiFact>
    Public Sub CompaniesFieldMerge_FillsTheTemplatesFields()
        Dim dir = NewFolder()
        Dim template = Path.Combine(NewFolder(), "letter.dotx")
        ' A template with three MERGEFIELD fields. COM_PHONE carries a \* MERGEFORMAT switch, and
        ' Preserve keeps the spaces inside the literal text runs.
        Using doc = WordprocessingDocument.Create(template, WordprocessingDocumentType.Template)
            doc.AddMainDocumentPart().Document = New W.Document(New W.Body(New W.Paragraph(
                New W.Run(New W.Text("Dear") With {.Space = SpaceProcessingModeValues.Preserve}),
                New W.SimpleField(New W.Run(New W.Text("«COM_NAME»"))) With {.Instruction = " MERGEFIELD COM_NAME "},
                New W.Run(New W.Text(", phone ") With {.Space = SpaceProcessingModeValues.Preserve}),
                New W.SimpleField(New W.Run(New W.Text("«COM_PHONE»"))) With {.Instruction = " MERGEFIELD COM_PHONE \* MERGEFORMAT "},
                New W.SimpleField(New W.Run(New W.Text("«COM_FAX»"))) With {.Instruction = " MERGEFIELD COM_FAX "})))
        End Using
        ' The first answer chooses the template file and the second chooses the output folder.
        RunExport("FieldMergeCompanies", Companies(), FileAnswer(template), FolderAnswer(dir))

        Using doc = WordprocessingDocument.Open(Path.Combine(dir, "Globex.docx"), False)
            ' The name and phone replace their fields. Globex has no fax, so COM_FAX adds nothing,
            ' and "Dear" runs straight into the name because the template has no space there. No
            ' SimpleField is left afterwards.
            Assert.Equal("DearGlobex, phone 456", doc.MainDocumentPart.Document.Body.InnerText)
            Assert.Empty(doc.MainDocumentPart.Document.Body.Descendants(Of W.SimpleField)())
        End Using
    End Sub

    <UiFact>
    Public Sub CompaniesToPlainText_ATextFilePerCompanyWithAllEmails()
        Dim dir = NewFolder()
        ' Each company gets one .txt file named after it.
        RunExport("ExportCompaniesPlainText", Companies(), ClickOk, FolderAnswer(dir))

        Dim acme = File.ReadAllText(Path.Combine(dir, "Acme.txt"))
        Assert.Contains(": Tools", acme)
        ' Acme's file also lists the e-mail that is not its default.
        Assert.Contains("All e-mails", acme)
        Assert.Contains(": sales@acme.example", acme)
        Assert.Contains(": Energy", File.ReadAllText(Path.Combine(dir, "Globex.txt")))

        ExportFailsWithAMessage("ExportCompaniesPlainText", Companies(), ClickOk, FolderAnswer("/proc"))
    End Sub

End Class
