Imports System.Windows.Forms
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Forms.Browsers
Imports MelraLin.UI.Forms.Dialogs
Imports MelraLin.UI.Forms.Entities
Imports Xunit

''' <summary>
''' The record forms (MelraLin.UI) on a new address book, driven through their toolbar buttons and editors.
''' </summary>
<Collection("AddressBookFile")>
Public Class FormsTests

    Private Shared Sub NewBook()
        ' The Guid in "N" form makes the name unique, so each test works on its own empty address
        ' book.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "melralin-" & Guid.NewGuid.ToString("N") & ".agg")
        BLL.Database.Settings.CreateDatabase(path)
        BLL.Database.Settings.DatabaseLocation = path
        Dim dir As String = IO.Path.GetDirectoryName(GetType(FormsTests).Assembly.Location)
        ' CountryInfo.db and Options.db come from the test output folder, unlike the address book,
        ' which is created new for each test.
        UI.Common.CountryInfo.Connection.DatabaseLocation = IO.Path.Combine(dir, "CountryInfo.db")
        UI.Settings.Connection.DatabaseLocation = IO.Path.Combine(dir, "Options.db")
        UI.Settings.Connection.CheckDatabaseScheme(0)
    End Sub

    Private Shared Function SavedContact(ByVal first As String, ByVal birth As Date, ByVal favourite As Boolean) As Contact
        ' The last name is always "Test", so a contact's display text is its first name followed
        ' by " Test".
        Dim c As New Contact With {.Firstname = first, .Lastname = "Test", .BirthDate = birth, .IsFavorite = favourite}
        Call New ContactManager().Save(c)
        Return c
    End Function

    ''' <summary>
    ''' Runs an action that opens modal dialogs, handing each dialog, as it opens, to the next answer
    ''' (posted, so an answer may open a dialog in its turn). Used by the dialog tests too.
    ''' </summary>
    Friend Shared Sub Answer(ByVal action As Action, ParamArray answers As Action(Of Form)())
        ' seen keeps forms in the order they were first found. A form's position in that list
        ' picks its answer.
        Dim seen As New List(Of Form), failure As Exception = Nothing
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   ' After a failed answer the dialogs still open are closed, so the action ends.
                                   If failure IsNot Nothing Then seen.Where(Function(x) Not x.IsDisposed).ToList().ForEach(Sub(x) x.Dispose())
                                   ' Only visible modal forms not yet handled are taken. The list
                                   ' is copied because answers may change OpenForms.
                                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible AndAlso Not seen.Contains(x)).ToList()
                                       seen.Add(f)
                                       ' ElementAtOrDefault returns Nothing when more dialogs open
                                       ' than there are answers. Calling Nothing throws, and the
                                       ' catch below records that as a failure.
                                       Dim reply = answers.ElementAtOrDefault(seen.Count - 1)
                                       ' The answer runs after this Tick handler returns. If it
                                       ' opens another modal dialog, the timer keeps ticking
                                       ' inside that dialog's loop, so a later tick finds it.
                                       f.BeginInvoke(Sub()
                                                         Try
                                                             reply(f)
                                                         Catch ex As Exception
                                                             ' If(failure, ...) keeps only the first failure.
                                                             failure = If(failure, New Exception("Answering " & f.Text, ex))
                                                             f.Dispose()
                                                         End Try
                                                     End Sub)
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        ' The action must finish without a failed answer, and exactly as many dialogs must open as
        ' answers were given.
        Assert.Null(failure)
        Assert.Equal(answers.Length, seen.Count)
    End Sub

    ''' <summary>Clicks the first cell of a table's row, as the mouse does.</summary>
    Private Shared Sub ClickRow(ByVal table As XPTable.Models.Table, ByVal row As Integer)
        Const flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' CellRect is private and gives the bounds of the row's first cell. The events below hit 2
        ' pixels inside its top-left corner.
        Dim cell = CType(GetType(XPTable.Models.Table).GetMethod("CellRect", flags).Invoke(table, {row, 0}), Drawing.Rectangle)
        ' Down, up and click are raised in that order, as a real mouse click raises them.
        For Each m In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(XPTable.Models.Table).GetMethod(m, flags).Invoke(table, {New MouseEventArgs(MouseButtons.Left, 1, cell.X + 2, cell.Y + 2, 0)})
        Next
    End Sub

    ''' <summary>Waits until the table's background load has shown count rows.</summary>
    Private Shared Sub WaitRows(ByVal table As XPTable.Models.Table, ByVal count As Integer)
        Dim sw = Diagnostics.Stopwatch.StartNew()
        ' DoEvents keeps the message loop running so the background load can add its rows. After
        ' 20 seconds the wait ends without failing, and the assertions that follow decide.
        Do While table.TableModel.Rows.Count <> count AndAlso sw.Elapsed.TotalSeconds < 20
            Application.DoEvents()
        Loop
    End Sub

    <UiFact>
    Public Sub ContactFormSavesContactWithAddressEmailAndJob()
        NewBook()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' The current culture is saved and set to en-US for this test, then restored at the end.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Using frm As New FrmContact()
            frm.Show()
            Dim personal = frm.CntContactPersonal
            personal.TxtFirstname.Text = "Jan"
            personal.TxtLastname.Text = "Jansen"
            ' Focus enters the birthday box before typing and leaves it afterwards, as when a user
            ' types into it.
            personal.TxtBirthday.Focus()
            personal.TxtBirthday.Text = "25-12-1980"
            personal.TxtFirstname.Focus()
            ' Removing the default address makes the one left the default.
            frm.Contact.Addresses.Add(New Address With {.City = "Kampen"})
            frm.Contact.Addresses.Add(New Address With {.Street = "Main 1", .City = "Zwolle"})
            Dim addresses = frm.CntAddressManager.LstAddress
            WaitRows(addresses, 2)
            ' The row is found by the Address in its Tag rather than by position, so the Kampen
            ' row is the one selected before Remove.
            ClickRow(addresses, addresses.TableModel.Rows.ToList().FindIndex(Function(r) CType(r.Tag, Address).City = "Kampen"))
            frm.CntAddressManager.TlbAddressRemove.PerformClick()
            ' Add all under a search adds the tags it shows and keeps those assigned.
            Dim alpha As New Tag With {.Name = "Alpha"}
            For Each tag In {alpha, New Tag With {.Name = "Beta"}}
                Call New TagManager().Save(tag)
            Next
            ' Alpha is assigned before the search, so the selected table should show Alpha. The
            ' search "Be" should leave only Beta available. Both tables are waited on before Add
            ' all.
            frm.Contact.Tags.Add(alpha)
            Dim tagsPage = CType(frm.CntTagEditor.Parent, TabPage)
            ' The tag editor's tab is brought to the front before its search box is used.
            CType(tagsPage.Parent, TabControl).SelectedTab = tagsPage
            frm.CntTagEditor.TxtSearch.Text = "Be"
            WaitRows(frm.CntTagEditor.LstAvailableTags, 1)
            WaitRows(frm.CntTagEditor.LstSelectedTags, 1)
            frm.CntTagEditor.BtnAddAll.PerformClick()
            frm.Contact.Emails.Add(New Email With {.Email = "jan@example.org"})
            frm.Contact.Jobs.Add(New Job With {.Title = "Engineer", .Company = New Company With {.Name = "Acme"}})
            frm.Contact.Picture = New Picture With {.Name = "face", .Picture = New Drawing.Bitmap(4, 3)}
            frm.ToolStripItems("TlbEntityBaseSave").PerformClick()
            ' The number of titles is taken before Refresh, so the check shows that Refresh does
            ' not refill the combo box with more entries.
            Dim titles As Integer = personal.CmbTitle.Items.Count
            frm.ToolStripItems("TlbEntityBaseRefresh").PerformClick()
            Assert.Equal(titles, personal.CmbTitle.Items.Count)

            ' The contact is read back through a new manager, so the checks below test what was
            ' stored, not the form's copy.
            Dim back As Contact = New ContactManager().GetContact(frm.Contact.Id)
            Assert.Equal("Jansen", back.Lastname)
            Assert.Equal(New Date(1980, 12, 25), back.BirthDate)
            Assert.Equal("Zwolle", back.Addresses.Single.City)
            Assert.Equal("jan@example.org", back.Emails.Single.Email)
            Assert.Equal("Zwolle", back.DefaultAddress.City)
            Assert.Equal({"Alpha", "Beta"}, back.Tags.Select(Function(x) x.Name).OrderBy(Function(n) n))
            Assert.Equal("Acme", back.Jobs.Single.Company.Name)
            Assert.False(frm.Contact.IsDirty)
            ' The summary panel shows the field list beside the picture, not a sliver of it.
            Using pan As New UI.Panels.App.PanSummary(Nothing, Nothing) With {.Size = New Drawing.Size(800, 300)}
                pan.SummaryTab.Entity = back
                pan.SummaryTab.LoadSummary()
                Assert.InRange(pan.SummaryTab.PictureSplitter.SplitterDistance, 200, 800)
            End Using
        End Using
        Threading.Thread.CurrentThread.CurrentCulture = culture
    End Sub

    <UiFact>
    Public Sub CloningAContactSavesANewRecordWithTheSameData()
        NewBook()
        Dim original As New Contact With {.Firstname = "Jan", .Lastname = "Jansen"}
        original.Addresses.Add(New Address With {.City = "Zwolle"})
        original.Jobs.Add(New Job With {.Title = "Engineer", .Company = New Company With {.Name = "Acme"}})
        ' The original is saved with an address and a job whose company is new, so the clone has
        ' child records to copy.
        Call New ContactManager().Save(original)

        Using frm As New FrmContact(original)
            frm.Show()
            Dim cloned As Boolean = False
            AddHandler frm.EntityClone, Sub() cloned = True
            frm.ToolStripItems("TlbEntityBaseClone").PerformClick()
            Assert.True(cloned)
            ' The clone is new, so the save below adds a record instead of updating the original.
            Assert.True(frm.Contact.IsNew)
            frm.ToolStripItems("TlbEntityBaseSave").PerformClick()

            Assert.NotEqual(original.Id, frm.Contact.Id)
            Dim copy As Contact = New ContactManager().GetContact(frm.Contact.Id)
            Assert.Equal("Jan", copy.Firstname)
            ' The copy keeps the first name, and its last name starts with the original's last
            ' name followed by a space.
            Assert.StartsWith("Jansen ", copy.Lastname)
            Assert.Equal({"Zwolle"}, copy.Addresses.Select(Function(x) x.City))
            Assert.Equal({"Acme"}, copy.Jobs.Select(Function(x) x.Company.Name))
            ' After the copy is saved, the original still has its Acme job.
            Assert.Equal({"Acme"}, New ContactManager().GetContact(original.Id).Jobs.Select(Function(x) x.Company.Name))
        End Using
    End Sub

    <UiFact>
    Public Sub DeleteManagerDeletesTwoContactsAfterYes()
        NewBook()
        Dim a = SavedContact("A", Nothing, False), b = SavedContact("B", Nothing, False), c = SavedContact("C", Nothing, False)
        ' Only A and B are handed to the manager, so C must survive.
        Dim mng As New EntityDeleteManager(Of Contact)(New ContactManager, {a, b})
        Dim deleted As Boolean = False
        AddHandler mng.AfterDelete, Sub() deleted = True
        Using t As New Timer With {.Interval = 100}
            ' The tick finds the confirmation form, checks the names it lists and answers Yes.
            AddHandler t.Tick, Sub()
                                   For Each f In Application.OpenForms.OfType(Of FrmDeleteMultiple).ToList()
                                       Assert.Equal({"A Test", "B Test"}, f.EntityText.ToArray)
                                       f.BtnYes.PerformClick()
                                   Next
                               End Sub
            t.Start()
            mng.Delete()
        End Using
        Assert.True(deleted)
        ' Only C is left after the delete, and AfterDelete has fired.
        Assert.Equal({"C"}, New ContactManager().GetContacts().Select(Function(x) x.Firstname))
    End Sub

    <UiFact>
    Public Sub BirthdayCalendarAndFavouritesGroupsListTheirContacts()
        NewBook()
        ' One birthday is 3 days ahead and one is 100 days ahead, both 30 years back. The calendar
        ' group must include the first and leave out the second. Fav has no birthday and is only a
        ' favourite.
        SavedContact("Soon", Date.Today.AddDays(3).AddYears(-30), False)
        SavedContact("Later", Date.Today.AddDays(100).AddYears(-30), False)
        SavedContact("Fav", Nothing, True)
        Using browser As New FrmGroupBrowser()
            browser.Show()
            Dim list = CType(browser.Controls.Find("LstTemplates", True).Single, ListView)
            ' Selecting the item with the given title makes it the browser's SelectedGroup. The
            ' manager then lists that group's contacts by first name.
            Dim listed = Function(title As String)
                             list.SelectedItems.Clear()
                             list.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = title).Selected = True
                             Return New ContactManager().GetContactsByGroup(CType(browser.SelectedGroup, ContactGroup)).Select(Function(x) x.Firstname).ToArray
                         End Function
            ' The titles are read from the resources, so the lookup matches whatever language
            ' those resources hold.
            Assert.Equal({"Soon"}, listed(UI.My.Resources.CommonLanguage.GroupBrowserBirthdayCalenderTitle))
            Assert.Equal({"Fav"}, listed(UI.My.Resources.CommonLanguage.GroupBrowserFavoriteContactsTitle))
        End Using
    End Sub

    <UiFact>
    Public Sub CompanyFormSavesCompanyWithAddressEmailAndEmployee()
        NewBook()
        Using frm As New FrmCompany()
            frm.Show()
            frm.CntCompanyGeneralEditor.TxtName.Text = "Acme"
            ' A new company's address tab opens the address form; its employee tab saves the company first.
            Dim tab = Sub(p As TabPage) DirectCast(p.Parent, TabControl).SelectedTab = p
            ' Five dialogs open in order: the address form from the address tab, an input dialog
            ' for the new e-mail, a question answered Yes before the employee tab, the employee
            ' form, and a contact form opened from inside it.
            Answer(Sub()
                       tab(frm.TabEntityBaseAddresses)
                       tab(frm.TabEntityBaseContact)
                       frm.CntCompanyContactEditor.CntEmails.TlbEmailsNew.PerformClick()
                       tab(frm.TabEntityEmployees)
                   End Sub,
                   Sub(f)
                       DirectCast(f, FrmAddress).CntAddress.TxtCity.Text = "Zwolle"
                       DirectCast(f, FrmAddress).ToolStripItems("TlbEntityBaseSaveAndClose").PerformClick()
                   End Sub,
                   Sub(f)
                       ' The e-mail input dialog has one TextBox and is confirmed with the button
                       ' whose text is OK.
                       f.Controls.OfType(Of TextBox).Single.Text = "info@acme.example"
                       f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                   End Sub,
                   Sub(f) f.DialogResult = DialogResult.Yes,
                   Sub(f)
                       Dim emp = DirectCast(f, FrmEmployee)
                       emp.CntEmployeeGeneralEditor.TxtTitle.Text = "Engineer"
                       ' This opens a contact form as a modal dialog inside the employee form. The
                       ' last answer handles it before the employee is saved and closed.
                       emp.CntEmployeeGeneralEditor.BtnContactNew.PerformClick()
                       emp.ToolStripItems("TlbEntityBaseSaveAndClose").PerformClick()
                   End Sub,
                   Sub(f)
                       DirectCast(f, FrmContact).CntContactPersonal.TxtLastname.Text = "Pietersen"
                       DirectCast(f, FrmContact).ToolStripItems("TlbEntityBaseSaveAndClose").PerformClick()
                   End Sub)
            frm.ToolStripItems("TlbEntityBaseSave").PerformClick()

            Dim back As Company = New CompanyManager().GetCompany(frm.Company.Id)
            Assert.Equal("Acme", back.Name)
            Assert.Equal("Zwolle", back.Addresses.Single.City)
            Assert.Equal("info@acme.example", back.Emails.Single.Email)
            ' Each employee is shown as its title and its contact's last name, so a single
            ' "Engineer Pietersen" proves both the job and the new contact were stored.
            Assert.Equal({"Engineer Pietersen"}, back.Employees.Select(Function(e) e.Title & " " & e.Contact.Lastname))
        End Using
    End Sub

    <UiFact>
    Public Sub AddressEmailAndPictureFormsSaveTheirRecordsWithACropFromTheEditor()
        NewBook()
        Dim address As New Address With {.City = "Zwolle"}
        ' The address is saved first, so the form below edits an existing record.
        Call New AddressManager().Save(address)
        Using frm As New FrmAddress(address)
            frm.Show()
            frm.CntAddress.TxtStreet.Text = "Main"
            ' The country typed in full is kept as its code.
            UI.Common.CountryInfo.Helpers.CountryHelper.Language = "en"
            For Each key As Char In "Netherlands"
                UI.Common.Helpers.ComboboxFunctions.AutoCompleteLimitToList(frm.CntAddress.CmbCountry, New KeyPressEventArgs(key))
            Next
            frm.ToolStripItems("TlbEntityBaseSave").PerformClick()
            Assert.Equal("Netherlands", frm.CntAddress.CmbCountry.Text)
        End Using
        Dim saved As Address = New AddressManager().GetAddress(address.Id)
        ' The combo box shows the full name, while the stored Country is "NL".
        Assert.Equal({"Main", "Zwolle", "NL"}, {saved.Street, saved.City, saved.Country})
        Using frm As New FrmEmail()
            frm.Show()
            frm.CntEmailEditor.TxtEmail.Text = "jan@example.org"
            frm.CntEmailEditor.TxtDescription.Text = "Work"
            frm.ToolStripItems("TlbEntityBaseSave").PerformClick()
            Assert.Equal("Work", New EmailManager().GetEmail(frm.Email.Id).Description)
        End Using

        Dim png As String = IO.Path.Combine(IO.Path.GetTempPath(), "melralin-" & Guid.NewGuid.ToString("N") & ".png")
        ' A 10 by 10 image with one red pixel at (3, 4), used to check where the crop lands.
        Using bmp As New Bitmap(10, 10)
            bmp.SetPixel(3, 4, Color.Red)
            bmp.Save(png, Imaging.ImageFormat.Png)
        End Using
        Using frm As New FrmPicture()
            frm.Show()
            frm.CntPictureGeneralEditor.TxtName.Text = "Logo"
            DirectCast(frm.TabEntityBasePicture.Parent, TabControl).SelectedTab = frm.TabEntityBasePicture
            ' Browse opens a file dialog, which gets the PNG path in the same way the export tests
            ' fill in file dialogs.
            Answer(Sub() frm.CntPicturePictureEditor.BtnBrowse.PerformClick(), ExportTests.FileAnswer(png))
            ' In the picture editor the selection tool drags from (6, 8) to (2, 3) and the crop is accepted.
            Answer(Sub() frm.TlbEntityBaseEditPicture.PerformClick(),
                   Sub(f)
                       Dim tools = DirectCast(f.Controls.Find("TlbEditor", True).Single, ToolStrip).Items
                       tools("TlbEditorSelectPicture").PerformClick()
                       Dim box = f.Controls.Find("PicSource", True).Single
                       ' Each entry has the form "method:x:y". It is split and the protected mouse
                       ' handler of that name is called on PicSource with those coordinates.
                       For Each m In {"OnMouseDown:6:8", "OnMouseMove:2:3", "OnMouseUp:2:3"}.Select(Function(x) x.Split(":"c))
                           GetType(Control).GetMethod(m(0), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {New MouseEventArgs(MouseButtons.Left, 1, CInt(m(1)), CInt(m(2)), 0)})
                       Next
                       tools("TlbEditorAccept").PerformClick()
                   End Sub)
            frm.ToolStripItems("TlbEntityBaseSave").PerformClick()
            Dim back As Bitmap = New PictureManager().GetPicture(frm.Picture.Id).Picture
            ' Dragging from (6, 8) to (2, 3) selects x 2 to 6 and y 3 to 8, which is 4 by 5. The
            ' red pixel at (3, 4) then sits at (1, 1) in the crop.
            Assert.Equal(New Size(4, 5), back.Size)
            Assert.Equal(Color.Red.ToArgb(), back.GetPixel(1, 1).ToArgb())
        End Using
    End Sub

End Class
