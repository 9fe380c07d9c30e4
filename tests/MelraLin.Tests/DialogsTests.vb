Imports System.Reflection
Imports System.Windows.Forms
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Query
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Forms
Imports Xunit

''' <summary>
''' The dialogs of the main program, driven through their own code. Run under xvfb.
''' </summary>
<Collection("AddressBookFile")>
Public Class DialogsTests

    ''' <summary>
    ''' Points the program options at a new temp file and runs the same scheme check with 2 that
    ''' CommonTests uses.
    ''' </summary>
    Private Shared Sub NewOptions()
        UI.Settings.Connection.DatabaseLocation = IO.Path.Combine(IO.Path.GetTempPath(), "melralin-options-" & Guid.NewGuid.ToString("N") & ".db")
        UI.Settings.Connection.CheckDatabaseScheme(2)
    End Sub

    ''' <summary>
    ''' Creates a new book file under a unique temp name and makes it the current database.
    ''' </summary>
    Private Shared Sub NewBook()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "melralin-" & Guid.NewGuid.ToString("N") & ".agg")
        BLL.Database.Settings.CreateDatabase(path)
        BLL.Database.Settings.DatabaseLocation = path
    End Sub

    ''' <summary>
    ''' Calls an instance method by name, public or not, picking the first method whose parameter
    ''' count equals the argument count. Overloads with the same count are not told apart by type.
    ''' Exceptions thrown by the method arrive wrapped in TargetInvocationException.
    ''' </summary>
    Friend Shared Function Run(ByVal target As Object, ByVal name As String, ParamArray args As Object()) As Object
        Dim m As MethodInfo = target.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).
            First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Return m.Invoke(target, args)
    End Function

    ''' <summary>
    ''' Looks only at non-public instance properties; a public property with this name is not found
    ''' by this lookup.
    ''' </summary>
    Private Shared Function Prop(ByVal target As Object, ByVal name As String) As PropertyInfo
        Return target.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic)
    End Function

    ''' <summary>Runs an action that asks a question, answering every message box with Yes.</summary>
    Private Shared Sub AnswerYes(ByVal action As Action)
        ' A Forms timer ticks on the UI thread, and the message box's own message loop keeps ticks
        ' running while action waits. Setting DialogResult closes the modal box. Using stops the
        ' timer once action returns.
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name.Contains("MessageBox") Then f.DialogResult = DialogResult.Yes
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
    End Sub

    <UiFact>
    Public Sub CriteriaFormBuildsTheCritireaOfTheChosenFieldOperatorAndParameters()
        Using frm As New Criteria.FrmContactCriteria()
            ' Choices are made by their localized display strings, so the test works in whatever
            ' UI language is loaded.
            frm.CmbField.SelectedItem = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Lastname)
            frm.CmbOperator.SelectedItem = EnumHelper.GetLocalizedEnumString(Operators.LIKE)
            ' The object in the parameter grid follows the chosen operator: LIKE on text gives a
            ' StringLike whose Value holds the pattern.
            CType(frm.PrgParameters.SelectedObject, Criteria.ParameterSets.StringLike).Value = "Jans%"
            frm.TlbEntityBaseSaveAndNew.PerformClick()
            ' Save and new hands the saved criteria on and starts a fresh one; a date field with
            ' "coming" takes a number of days.
            frm.CmbField.SelectedItem = EntityHelper.GetLocalizedEntityString(Of Contact, Date)(Function(x) x.BirthDate)
            frm.CmbOperator.SelectedItem = EnumHelper.GetLocalizedEnumString(Operators.DATE_COMING)
            CType(frm.PrgParameters.SelectedObject, Criteria.ParameterSets.DateDays).Days = 7
            Dim saved As Critirea = Nothing
            ' The handler is attached only after the first save, so saved receives the second
            ' criteria.
            AddHandler frm.CriteriaSaved, Sub(s, e) saved = frm.Criteria
            ' The save button is not public, so it is reached through Prop.
            CType(Prop(frm, "TlbEntityBaseSave").GetValue(frm), ToolStripButton).PerformClick()
            Dim days = Assert.IsType(Of Critirea(Of Integer))(saved)
            Assert.Equal("BirthDate", days.Field())
            Assert.Equal(Operators.DATE_COMING, days.Operator)
            ' For DATE_COMING the values hold the single day count.
            Assert.Equal({7}, days.Values.ToArray())
        End Using
    End Sub

    <UiFact>
    Public Sub QuickSearchFindsCompaniesInTheBookAndThenInTheOpenList()
        NewOptions()
        NewBook()
        ' Each string holds a company name and a branch, separated by a bar.
        For Each c In {"Acme|Bakery", "Acme Tools|Metal", "Bolt|Metal"}
            Call New CompanyManager().Save(New Company With {.Name = c.Split("|"c)(0), .Branche = c.Split("|"c)(1)})
        Next
        ' The quick search opens its result lists as documents in this dock panel; the theme is
        ' set before the host is shown.
        Using host As New Form, dock As New WeifenLuo.WinFormsUI.Docking.DockPanel With {.Dock = DockStyle.Fill}
            dock.Theme = New MelraLin.Stubs.Docking.PlainTheme()
            host.Controls.Add(dock)
            host.Show()
            Dim pool As New UI.Panels.Entities.EntityListManager With {.DockPanel = dock}
            Using q As New Dialogs.FrmQuickSearch(pool)
                q.TabSearch.SelectedTab = q.TabSearchCompanies
                q.TxtCompanyName.Text = "Acme%"
                ' GenerateView is not public; calling it runs the same search the dialog's button
                ' would.
                Run(q, "GenerateView")
            End Using
            Dim inBook = CType(pool.GetAllLists().Single(), UI.Panels.Entities.PanCompanyList)
            ' Names are sorted first because the list's order is not part of the check.
            Assert.Equal({"Acme", "Acme Tools"}, inBook.Entities().Select(Function(c) c.Name).OrderBy(Function(n) n).ToArray())
            ' Given the first list, the search runs inside it. The lowercase branch still matches
            ' one company, and the company outside that list is not considered.
            Using q As New Dialogs.FrmQuickSearch(pool, inBook)
                q.TxtCompanyBranche.Text = "metal"
                Run(q, "GenerateView")
            End Using
            ' Each search opens a new list, so the latest result is the last one.
            Dim inList = CType(pool.GetAllLists().Last(), UI.Panels.Entities.PanCompanyList)
            Assert.Equal({"Acme Tools"}, inList.Entities().Select(Function(c) c.Name).ToArray())
            ' A bracket in the typed name is matched as it is, not as a pattern.
            Using q As New Dialogs.FrmQuickSearch(pool, inBook)
                q.TxtCompanyName.Text = "acme ["
                Run(q, "GenerateView")
            End Using
            Assert.Empty(CType(pool.GetAllLists().Last(), UI.Panels.Entities.PanCompanyList).Entities())
        End Using
    End Sub

    <UiFact>
    Public Sub FirstStartWizardCreatesAndOpensTheBook()
        NewOptions()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "melralin-wizard-" & Guid.NewGuid.ToString("N") & ".agg")
        ' The default folder is set to the temp path before the wizard is built.
        UI.My.MyProject.Application.DefaultAddressbookDir = IO.Path.GetTempPath()
        Using w As New Wizards.FrmWizardFirstStart With {.Addressbook = New UI.AddressBook()}
            w.TxtPanLocation.Text = path
            w.TxtDatabaseName.Text = "Club"
            w.ChkAddShortcut.Checked = False
            w.ChkUpdateOnStart.Checked = False
            ' Four presses of Next move through the wizard's pages. The administrator name is
            ' filled before the fifth press, which is expected to finish with OK.
            For i As Integer = 1 To 4
                Run(w, "ButtonNextClicked")
            Next
            w.TxtAddressbookAdministrator.Text = "Ann"
            Run(w, "ButtonNextClicked")
            Assert.Equal(DialogResult.OK, w.DialogResult)
        End Using
        ' After the wizard, the file must exist and be the current book, with the name and
        ' administrator stored in its configuration.
        Assert.True(IO.File.Exists(path))
        Assert.Equal(path, BLL.Database.Settings.DatabaseLocation)
        Assert.Equal("Club", BLL.Settings.Configuration.AddressbookName)
        Assert.Equal("Ann", BLL.Settings.Configuration.AddressbookAdministrator)
    End Sub

    <UiFact>
    Public Sub TagAndCategoryManagersRenameAndDelete()
        NewBook()
        Using frm As New Managers.FrmTagManager()
            ' The tag list is reached through a non-public property. Tags are added to it before
            ' LoadTags so they appear in the list.
            Dim tags = CType(Prop(frm, "Tags").GetValue(frm), ICollection(Of Tag))
            For Each name In {"Friends", "Work", "Temp"}
                tags.Add(New Tag With {.Name = name})
            Next
            Run(frm, "LoadTags")
            ' The tag form's label edit handler carries this name; item 1 is renamed.
            Run(frm, "LstCategories_AfterLabelEdit", frm.LstTags, New LabelEditEventArgs(1, "Colleagues"))
            ' The third item becomes the current tag, the one DeleteTag removes.
            Prop(frm, "TagEntityBase").SetValue(frm, frm.LstTags.Items(2).Tag)
            ' New tags all have Id 0 and compare equal: the selected one must go, not the first.
            AnswerYes(Sub() Run(frm, "DeleteTag"))
            ' Three tags less the deleted one leaves 2 in the status text.
            Assert.Equal("2", frm.StaTagCount.Text)
            Run(frm, "SaveTags")
        End Using
        ' One tag was renamed and one deleted. Names are sorted because the saved order is not
        ' part of the check.
        Assert.Equal({"Colleagues", "Friends"}, New TagManager().GetTags().Select(Function(t) t.Name).OrderBy(Function(n) n).ToArray())

        Call New CategoryManager().Save(New Category With {.Name = "Red"})
        Call New CategoryManager().Save(New Category With {.Name = "Blue"})
        Using frm As New Managers.FrmCategoryManager()
            Run(frm, "LstCategories_AfterLabelEdit", frm.LstCategories, New LabelEditEventArgs(0, "Green"))
            ' The second category becomes the current one, so after the delete only the renamed
            ' first category remains.
            Prop(frm, "Category").SetValue(frm, frm.LstCategories.Items(1).Tag)
            AnswerYes(Sub() Run(frm, "DeleteCategory"))
            Assert.Equal("1", frm.StaCategoryCount.Text)
            Run(frm, "SaveCategories")
        End Using
        Assert.Equal({"Green"}, New CategoryManager().GetCategories().Select(Function(c) c.Name).ToArray())

        For Each name In {"Star", "Moon"}
            ' Each icon carries a 16 by 16 bitmap.
            Call New IconManager().Save(New Domain.Entities.Icon With {.Name = name, .Icon = New Bitmap(16, 16)})
        Next
        Using frm As New Managers.FrmIconManager()
            Prop(frm, "IconEntityBase").SetValue(frm, frm.LstIcons.Items(0).Tag)
            AnswerYes(Sub() Run(frm, "DeleteIcon"))
            Assert.Equal("1", frm.StaIconCount.Text)
        End Using
    End Sub

    <UiFact>
    Public Sub ColumnSettingsRestoreTheDefaultColumns()
        NewBook()
        ' Refresh loads the column settings of the new book before the defaults are restored.
        BLL.Settings.ColumnSettings.Refresh()
        ' A bare new book holds no columns; the company tab must pass its check too.
        BLL.Settings.ColumnSettings.RestoreCompanyDefaults()
        BLL.Settings.ColumnSettings.ContactDefaults.Columns.Clear()
        BLL.Settings.ColumnSettings.ContactDefaults.Columns.Add(New EntityColumn(EntityColumns.Contact_Lastname, 50))
        Using frm As New Managers.FrmColumnSettings()
            frm.TabColumn.SelectedTab = frm.TabColumnContactDefault
            AnswerYes(Sub() Run(frm, "RestoreDefaults"))
            ' About one second of message pumping lets work posted by the restore finish before
            ' the save.
            For i As Integer = 1 To 100
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Next
            AnswerYes(Sub() Run(frm, "SaveColumns"))
            ' Saved only when every editor passes its check; a refused save stays dirty.
            Assert.False(BLL.Settings.ColumnSettings.IsDirty())
        End Using
        BLL.Settings.ColumnSettings.Refresh()
        ' The restored defaults must replace the single column set before the form opened, in this
        ' order.
        Assert.Equal({EntityColumns.Contact_Lastname, EntityColumns.Contact_Firstname, EntityColumns.Contact_Middlename, EntityColumns.Contact_Phone, EntityColumns.Contact_Email_Address},
                     BLL.Settings.ColumnSettings.ContactDefaults.Columns.Select(Function(c) c.Field).ToArray())
    End Sub

    <UiFact>
    Public Sub SettingsFormsKeepTheBooksNameAndLogoCompactAndCheckItAndKeepTheProgramsOptions()
        NewOptions()
        NewBook()
        ' A large record saved and deleted leaves free pages that compacting gives back.
        Dim junk As New Contact With {.Lastname = New String("x"c, 200000)}
        Call New ContactManager().Save(junk)
        Call New ContactManager().Delete(junk.Id)
        Dim book As New IO.FileInfo(BLL.Database.Settings.DatabaseLocation)
        Dim before As Long = book.Length
        Dim logo As String = IO.Path.Combine(IO.Path.GetTempPath(), "melralin-logo-" & Guid.NewGuid.ToString("N") & ".png")
        Using bmp As New Bitmap(40, 20)
            bmp.Save(logo, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim check As String() = Nothing
        Using frm As New UI.Forms.Settings.FrmAddressbookSettings()
            frm.Show()
            frm.TabSettings.SelectedTab = frm.TabSettingsMaintenance
            ' The maintenance buttons open dialogs; Answer gets each dialog and closes it so the
            ' click returns.
            FormsTests.Answer(Sub() frm.BtnDefragmentate.PerformClick(), Sub(f) f.Close())
            FormsTests.Answer(Sub() frm.BtnIntegrity.PerformClick(), Sub(f)
                                                                         ' The integrity dialog shows its result in its only
                                                                         ' TextBox; the lines are taken before the dialog
                                                                         ' closes.
                                                                         check = f.Controls.OfType(Of TextBox).Single.Lines
                                                                         f.Close()
                                                                     End Sub)
            frm.TabSettings.SelectedTab = frm.TabSettingsGeneral
            frm.TxtAddressbookName.Text = "Club"
            ' The file dialog opened by the browse button is answered with the logo path.
            FormsTests.Answer(Sub() frm.BtnBrowseLogo.PerformClick(), ExportTests.FileAnswer(logo))
            frm.BtnOk.PerformClick()
        End Using
        book.Refresh()
        ' The file must be smaller than before, because compacting gave the freed pages back.
        Assert.True(book.Length < before)
        Assert.Equal({"ok"}, check)
        Assert.Equal("Club", BLL.Settings.Configuration.AddressbookName)
        ' The logo is read back from the book configuration with its 40 by 20 size.
        Assert.Equal(New Size(40, 20), BLL.Settings.Configuration.AddressbookLogo.Size)

        Using frm As New UI.Forms.Settings.FrmApplicationSettings()
            frm.Show()
            frm.ChkShowSplashscreen.Checked = False
            frm.TabSettings.SelectedTab = frm.TabSettingsLists
            ' The titles list is reset on the lists tab, and OK saves every option.
            frm.BtnTitlesReset.PerformClick()
            frm.BtnOk.PerformClick()
        End Using
        ' A new form reads the saved options, so the cleared splash screen box shows that the save
        ' worked.
        Using frm As New UI.Forms.Settings.FrmApplicationSettings()
            Assert.False(frm.ChkShowSplashscreen.Checked)
        End Using
        ' The reset titles must equal the semicolon-separated default list from the language
        ' resources.
        Assert.Equal(UI.My.Resources.CommonLanguage.DefaultTitles.Split(";"c), UI.Settings.Titles.Titles.ToArray())
    End Sub

    <UiFact>
    Public Sub BulkMailListsTheDefaultAddressesAndQuickAddTagsTwoContacts()
        NewBook()
        For Each name In {"Ann", "Bob", "Cas"}
            Dim c As New Contact With {.Lastname = name}
            ' The third contact gets no email address.
            If name <> "Cas" Then c.Emails.Add(New Email With {.Email = name.ToLower() & "@example.org"})
            Call New ContactManager().Save(c)
        Next
        Dim contacts = New ContactManager().GetContacts().OrderBy(Function(c) c.Lastname).ToList()
        Using frm As New Dialogs.FrmBulkMail With {.Emails = contacts}
            frm.Show()
            frm.RdbClipboard.Checked = True
            ' No dialog may open (one says that no address was found).
            FormsTests.Answer(AddressOf frm.BtnOk.PerformClick)
        End Using
        ' Each default address is followed by a semicolon; the contact without an address adds
        ' nothing.
        Assert.Equal("ann@example.org;bob@example.org;", Clipboard.GetText())

        ' The tag menu acts on the first two contacts in last-name order.
        Dim menu As New UI.Controls.ContextMenus.ContextMenuTags With {.Entities = contacts.Take(2).ToList()}
        FormsTests.Answer(Sub() menu.Items(0).PerformClick(), Sub(f)
                                                                 Dim q = DirectCast(f, Dialogs.FrmQuickAddTag)
                                                                 q.CntTagEditor.TxtNewTag.Text = "Club"
                                                                 q.CntTagEditor.BtnAddNewTag.PerformClick()
                                                                 q.Button2.PerformClick()
                                                             End Sub)
        ' Each contact is read again from the book. The third got no tag, so its joined string is
        ' empty.
        Assert.Equal({"Club", "Club", ""}, contacts.Select(Function(c) String.Join(",", New ContactManager().GetContact(c.Id).Tags.Select(Function(t) t.Name))))
    End Sub

End Class
