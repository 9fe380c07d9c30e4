Imports System.IO
Imports System.Reflection
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Enums
Imports MelraLin.UI.Import.CSV.CsvParser
Imports Xunit

''' <summary>
''' The import plug-ins (CSV, SytaDor books, Outlook) into a new address book in a temp folder.
''' </summary>
Public Class ImportTests

    ''' <summary>
    ''' Xlib's XSetInputFocus, called only by the CSV test to give the import form's window the X
    ''' input focus; the Integer result is ignored there.
    ''' </summary>
    <Runtime.InteropServices.DllImport("libX11")>
    Private Shared Function XSetInputFocus(ByVal display As IntPtr, ByVal window As IntPtr, ByVal revertTo As Integer, ByVal time As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Each call makes a fresh folder and points both process-wide database locations at it, so the
    ''' managers used afterwards read and write only this test's new book; the folder is returned so
    ''' input files can be put next to the book.
    ''' </summary>
    Private Shared Function NewBook() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "melralin-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        UI.Common.CountryInfo.Connection.DatabaseLocation = Path.Combine(dir, "CountryInfo.db")
        ' Country lookups run in English; the CSV test's "Netherlands" is expected to come back as
        ' "NL".
        UI.Common.CountryInfo.Helpers.CountryHelper.Language = "en"
        ' The book is created at the path first and then made the current location that
        ' ContactManager and CompanyManager use.
        BLL.Database.Settings.CreateDatabase(Path.Combine(dir, "book.agg"))
        BLL.Database.Settings.DatabaseLocation = Path.Combine(dir, "book.agg")
        Return dir
    End Function

    ''' <summary>
    ''' Pumps messages until the form's worker has ended with a message box, which is closed; its
    ''' caption is returned.
    ''' </summary>
    Private Shared Function RunUntilMessage(ByVal start As Action) As String
        ' Stays Nothing until the timer has closed a modal form, which is what ends the wait loop
        ' below.
        Dim caption As String = Nothing
        Using t As New Windows.Forms.Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   ' Every modal form other than the progress dialog is taken for
                                   ' the closing message box; ToList copies the open-forms list
                                   ' because Close changes it during the loop.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso TypeOf x IsNot UI.Components.Forms.Dialogs.FrmSimpleProgessBar).ToList()
                                       caption = f.Text
                                       f.Close()
                                   Next
                               End Sub
            t.Start()
            ' The timer is started before start runs, so a message box shown modally inside start
            ' is still closed by the ticks of its own message loop.
            start()
            ' After 60 s without a box the loop ends and Nothing is returned, which fails the
            ' caller's Assert.Equal on the caption.
            Dim deadline As Date = Now.AddSeconds(60)
            Do While caption Is Nothing AndAlso Now < deadline
                ' DoEvents lets the timer's ticks and the form's worker callbacks run on this
                ' thread; the short sleep keeps the loop from spinning.
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
        End Using
        Return caption
    End Function

    <Fact>
    Public Sub HostListsTheThreeImports()
        ' Plug-ins are loaded from the test assembly's own output folder; the names are sorted
        ' before comparing, so an extra or missing plug-in fails the test.
        Dim names = New UI.Import.ImportController().LoadPlugins(IO.Path.GetDirectoryName(GetType(ImportTests).Assembly.Location)).Select(Function(x) x.Name)
        Assert.Equal({"CSV file", "Outlook contacts", "SytaDor address book"}, names.OrderBy(Function(x) x))
    End Sub

    <UiFact>
    Public Sub CsvRowsAreParsedMatchedAndInsertedWithTheImportTag()
        Dim csv As String = Path.Combine(NewBook(), "contacts.csv")
        File.WriteAllText(csv, "Jan;Jansen;1985-03-07;Male;Netherlands" & vbLf & """Piet""x;Bad;1990-01-01;Male;NL" & vbLf & "Klaas;Vaak;not a date;Female;be" & vbLf)

        Dim parser As New CsvFileParser With {.Path = csv, .Delimiter = ";", .Encoding = Text.Encoding.UTF8}
        Dim malformed As New List(Of Long)
        ' LineNumber is a Long, hence the expected {2L}; numbering starts at 1, so the second line
        ' is reported.
        AddHandler parser.MalformedLineException, Sub(s, e) malformed.Add(e.LineNumber)
        Dim table As DataTable = parser.ParseCsv()
        Assert.Equal({2L}, malformed)

        ' A narrow form, so the five columns don't all fit and the grids can be scrolled sideways.
        Using frm As New UI.Import.CSV.Forms.FrmCsvImport With {.Width = 400}
            frm.Show()
            ' Setting the source fills the inner grids; DoEvents lets them lay out before they are
            ' looked up by name.
            frm.MatchingDataGrid1.DataSource = table
            Application.DoEvents()
            ' DgvColumns holds a single row of field selectors, one per CSV column; DgvData below
            ' it shows the rows.
            Dim selectors As DataGridView = frm.MatchingDataGrid1.Controls.OfType(Of DataGridView).Single(Function(x) x.Name = "DgvColumns")
            ' Listed in the CSV's column order, so selector i gets fields(i).
            Dim fields As String() = {"Firstname", "Lastname", "BirthDate", "Gender", "Nationality"}
            Dim data As DataGridView = frm.MatchingDataGrid1.Controls.OfType(Of DataGridView).Single(Function(x) x.Name = "DgvData")
            ' The last field is picked in its selector's list, as a user does, and stays in edit:
            ' it counts at once, and opening a file again (Clear, then the new table) keeps working,
            ' also a narrower file while the grids stand scrolled to the right.
            Dim choose = Sub(i As Integer)
                             selectors.CurrentCell = selectors.Rows(0).Cells(i)
                             selectors.BeginEdit(True)
                             ' The combo box lists localized field names, so the item to pick is
                             ' asked from EntityHelper.
                             CType(selectors.EditingControl, ComboBox).SelectedItem = UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(fields(i))
                         End Sub
            ' choose(4) picks Nationality in the fifth column, which scrolls the grids to the
            ' right and leaves that cell in edit.
            choose(fields.Length - 1)
            frm.MatchingDataGrid1.Clear()
            ' The narrower file: a new table holding only the first column, given while the grids
            ' still stand scrolled.
            frm.MatchingDataGrid1.DataSource = table.DefaultView.ToTable(False, table.Columns(0).ColumnName)
            For Each grid As DataGridView In {selectors, data}
                ' Drawing each grid into a bitmap makes it paint with the one-column source in
                ' that state.
                grid.DrawToBitmap(New Bitmap(grid.Width, grid.Height), grid.ClientRectangle)
            Next
            ' Sorted by name downwards, the selected top row is Klaas, and Klaas is the row removed.
            data.Sort(data.Columns(0), ComponentModel.ListSortDirection.Descending)
            ' Only the top cell stays selected, so the remove command acts on that one row.
            data.ClearSelection()
            data.Rows(0).Cells(0).Selected = True
            data.ContextMenuStrip.Items("CmsCellRemoveRows").PerformClick()
            ' The one-column table held Jan and Klaas; with Klaas removed, Jan is the only row
            ' left.
            Assert.Equal({"Jan"}, frm.MatchingDataGrid1.DataSource.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
            frm.MatchingDataGrid1.Clear()
            ' The removal only touched the ToTable copy, so table still has both rows; the form
            ' gets its own copy of it.
            frm.MatchingDataGrid1.DataSource = table.Copy()
            ' The first four selectors get their value straight in the cell; the fifth goes
            ' through choose, so it is still in edit when the insert starts.
            For i As Integer = 0 To fields.Length - 2
                selectors.Rows(0).Cells(i).Value = UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(fields(i))
            Next
            ' The assertion after this compares column 4's X in both grids and expects column 0 of
            ' the data grid to have no displayed width, that is, scrolled out of view.
            choose(fields.Length - 1)
            ' The selectors scrolled to the last column; the data below scrolled with them.
            Assert.Equal(Tuple.Create(selectors.GetColumnDisplayRectangle(4, True).X, 0), Tuple.Create(data.GetColumnDisplayRectangle(4, True).X, data.GetColumnDisplayRectangle(0, True).Width))
            frm.TlbCsvInsert.Enabled = True
            ' As in the program, the import form is modal and the active form (Mono reads that from the
            ' X input focus, which a click gives it; here it is set by hand) while the worker ends: the
            ' progress box and then the import form close, or the watch ends the dialogs after 20 s.
            frm.Hide()
            ' A visible form can't be shown with ShowDialog, hence the Hide before it; closed
            ' stays True unless the watch timer fires.
            Dim closed As Boolean = True
            Using click As New Windows.Forms.Timer With {.Interval = 50}, watch As New Windows.Forms.Timer With {.Interval = 20000}
                AddHandler click.Tick, Sub()
                                           ' The timer stops itself first, so the insert is
                                           ' started only once.
                                           click.Stop()
                                           frm.Enabled = True ' ShowDialog disables the forms already open, this one too
                                           ' DisplayHandle, a private static field of the X11
                                           ' driver class inside System.Windows.Forms, holds the X
                                           ' display connection; revert-to 0 and time zero are
                                           ' passed with frm's window handle.
                                           XSetInputFocus(CType(GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("DisplayHandle", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), IntPtr), frm.Handle, 0, IntPtr.Zero)
                                           frm.TlbCsvInsert.PerformClick()
                                       End Sub
                ' After 20 s every open form gets DialogResult Abort, which closes the dialogs, so
                ' ShowDialog returns and the test fails on closed instead of hanging.
                AddHandler watch.Tick, Sub()
                                           closed = False
                                           For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                               f.DialogResult = DialogResult.Abort
                                           Next
                                       End Sub
                click.Start()
                watch.Start()
                frm.ShowDialog()
            End Using
            Assert.True(closed)
        End Using

        ' Each listed contact is read again by Id with GetContact, and the assertions use these
        ' reads; ordered by last name, Jansen comes before Vaak.
        Dim saved = New ContactManager().GetContacts().Select(Function(x) New ContactManager().GetContact(x.Id)).OrderBy(Function(x) x.Lastname).ToList()
        Assert.Equal({"Jansen", "Vaak"}, saved.Select(Function(x) x.Lastname))
        ' The country name "Netherlands" from the file is stored as the code "NL".
        Assert.Equal(Tuple.Create("Jan", New Date(1985, 3, 7), Gender.Male, "NL"), Tuple.Create(saved(0).Firstname, saved(0).BirthDate, saved(0).Gender, saved(0).Nationality))
        ' The lower-case "be" is stored as "BE".
        Assert.Equal(Tuple.Create("Klaas", Gender.Female, "BE"), Tuple.Create(saved(1).Firstname, saved(1).Gender, saved(1).Nationality))
        ' Klaas's "not a date" gives no date from the file; the test checks only that Jan's date
        ' did not end up on him.
        Assert.NotEqual(New Date(1985, 3, 7), saved(1).BirthDate)
        ' Both contacts carry exactly one tag, whose name starts with "CSV import ", and it is the
        ' same tag record, as the equal Ids show.
        Assert.StartsWith("CSV import ", saved(0).Tags.Single().Name)
        Assert.Equal(saved(0).Tags.Single().Id, saved(1).Tags.Single().Id)
    End Sub

    <UiFact>
    Public Sub SytaDorBookOfVersion3ArrivesInANewBook()
        ' The old file is put in the new book's folder; NewBook has already made the new book
        ' current.
        Dim gex As String = Path.Combine(NewBook(), "old.gex")
        ' MelraLin.Lib's shared connection is left disposed by CloseDatabase(True), and CreateDatabase would
        ' close it again: start and end with none.
        [Lib].Database.Connection.conn = Nothing
        ' From here on the Lib library writes through its shared connection into old.gex.
        [Lib].Database.Connection.CreateDatabase(gex)
        Dim company As New [Lib].Companies.Company With {.Name = "Acme", .BindingOccupation = "Engineer"}
        company.Save()
        ' The comment is stored as RTF; after the import it is expected as the plain text "Met at
        ' the fair".
        Dim anna As New [Lib].Contacts.Contact With {.Firstname = "Anna", .Lastname = "Peeters", .Sex = [Lib].Contacts.Contact.Sexes.Female, .Comments = "{\rtf1\ansi Met at the fair}"}
        anna([Lib].Contacts.Contact.Telephones.Mobile) = "0470 11 22 33"
        anna.Save()
        ' A second contact with only a last name, so that the new book must end up with exactly
        ' two contacts.
        Call New [Lib].Contacts.Contact With {.Lastname = "Bert"}.Save()
        ' Anna is bound to Acme; the binding's occupation comes from the company's
        ' BindingOccupation, "Engineer".
        [Lib].Companies.CompanyFunctions.saveCompanyBinding(anna, company)
        Dim group As New [Lib].Groups.Group([Lib].Groups.GroupFunctions.groupTypes.Contacts, "Friends")
        group.Save()
        group.addMember(anna.getId)
        ' The old file is closed, so the import opens it itself.
        [Lib].Database.Connection.CloseDatabase(True)

        Using frm As New UI.Import.SytaDor.Forms.FrmImport
            ' The form's private path field is set by reflection in place of choosing a file in
            ' the form.
            GetType(UI.Import.SytaDor.Forms.FrmImport).GetField("_AddressbookPath", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, gex)
            frm.Show()
            frm.BtnImport.Enabled = True
            ' RunUntilMessage clicks Import and waits for the final message box; its caption must
            ' be "Information", and the form's log must have no entries.
            Assert.Equal("Information", RunUntilMessage(AddressOf frm.BtnImport.PerformClick))
            Assert.Empty(frm.LstLog.Items)
        End Using
        [Lib].Database.Connection.conn = Nothing

        Dim read = New ContactManager().GetContact(New ContactManager().GetContacts().Single(Function(x) x.Lastname = "Peeters").Id)
        Assert.Equal(Tuple.Create("Anna Peeters", "0470 11 22 33", Gender.Female), Tuple.Create(read.FullName, read.Mobile, read.Gender))
        ' The company binding arrives as the contact's single job, with the occupation as its
        ' title.
        Assert.Equal(Tuple.Create("Acme", "Engineer"), Tuple.Create(read.Jobs.Single().Company.Name, read.Jobs.Single().Title))
        Assert.Equal("Acme", New CompanyManager().GetCompanies().Single().Name)
        ' The Lib group "Friends" arrives as the contact's single tag.
        Assert.Equal("Friends", read.Tags.Single().Name)
        Assert.Equal("Met at the fair", read.Comment.Trim())
        ' Anna and Bert; the company Acme is stored as a company, not as a contact.
        Assert.Equal(2, New ContactManager().GetContacts().Count)
    End Sub

    <Fact>
    Public Sub OutlookVCardContactsAreReadAndInserted()
        Dim dir As String = Path.Combine(NewBook(), "outlook")
        Directory.CreateDirectory(dir)
        ' Two vCards: Jan with email, mobile, company, title and a 29 February birthday; Anna with
        ' only a home address whose fields are PO box, extended, street, city, region, postcode
        ' and country.
        File.WriteAllText(Path.Combine(dir, "a.vcf"), "BEGIN:VCARD" & vbCrLf & "VERSION:3.0" & vbCrLf & "N:Jansen;Jan;;;" & vbCrLf & "EMAIL;TYPE=INTERNET:jan@example.org" & vbCrLf &
                          "TEL;TYPE=CELL:06 12345678" & vbCrLf & "ORG:Acme" & vbCrLf & "TITLE:Engineer" & vbCrLf & "BDAY:1980-02-29" & vbCrLf & "END:VCARD" & vbCrLf &
                          "BEGIN:VCARD" & vbCrLf & "VERSION:3.0" & vbCrLf & "N:Peeters;Anna;;;" & vbCrLf & "ADR;TYPE=HOME:;;Kerkstraat 1;Gent;;9000;Belgium" & vbCrLf & "END:VCARD" & vbCrLf)
        ' The Outlook reader takes its contacts from the folder named in this variable.
        Environment.SetEnvironmentVariable("MELRALIN_OUTLOOK_CONTACTS", dir)

        ' The tag given here is the one every read contact is expected to carry.
        Dim reader As New UI.Import.Outlook.Controllers.ReaderController With {.ImportTag = New Domain.Entities.Tag With {.Name = "Outlook"}}
        ' ContactCount already gives 2, one per vCard, before SearchForContacts has run.
        Assert.Equal(2, reader.ContactCount)
        reader.SearchForContacts()
        For Each c In reader.Contacts
            ' The reader does not save; each contact is saved here through ContactManager.
            Call New ContactManager().Save(c)
        Next

        Dim saved = New ContactManager().GetContacts().Select(Function(x) New ContactManager().GetContact(x.Id)).OrderBy(Function(x) x.Lastname).ToList()
        Assert.Equal({"Jan Jansen", "Anna Peeters"}, saved.Select(Function(x) x.FullName))
        Assert.Equal(Tuple.Create("jan@example.org", "06 12345678", "Acme", New Date(1980, 2, 29)), Tuple.Create(saved(0).DefaultEmail.Email, saved(0).Mobile, saved(0).Jobs.Single().Company.Name, saved(0).BirthDate))
        ' The country name "Belgium" in the ADR line is stored as the code "BE".
        Assert.Equal(Tuple.Create("Gent", "BE"), Tuple.Create(saved(1).DefaultAddress.City, saved(1).DefaultAddress.Country))
        Assert.True(saved.All(Function(x) x.Tags.Single().Name = "Outlook"))
    End Sub

End Class
