Imports System.Windows.Forms
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Forms.Browsers
Imports MelraLin.UI.Forms.Dialogs
Imports MelraLin.UI.Forms.Entities
Imports Xunit

''' <summary>
''' The record forms (001) on a new address book, driven through their toolbar buttons and editors.
''' </summary>
<Collection("AddressBookFile")>
Public Class FormsTests

    Private Shared Sub NewBook()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "melralin-" & Guid.NewGuid.ToString("N") & ".agg")
        BLL.Database.Settings.CreateDatabase(path)
        BLL.Database.Settings.DatabaseLocation = path
        Dim dir As String = IO.Path.GetDirectoryName(GetType(FormsTests).Assembly.Location)
        UI.Common.CountryInfo.Connection.DatabaseLocation = IO.Path.Combine(dir, "CountryInfo.db")
        UI.Settings.Connection.DatabaseLocation = IO.Path.Combine(dir, "Options.db")
        UI.Settings.Connection.CheckDatabaseScheme(0)
    End Sub

    Private Shared Function SavedContact(ByVal first As String, ByVal birth As Date, ByVal favourite As Boolean) As Contact
        Dim c As New Contact With {.Firstname = first, .Lastname = "Test", .BirthDate = birth, .IsFavorite = favourite}
        Call New ContactManager().Save(c)
        Return c
    End Function

    <UiFact>
    Public Sub ContactFormSavesContactWithAddressEmailAndJob()
        NewBook()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Using frm As New FrmContact()
            frm.Show()
            Dim personal = frm.CntContactPersonal
            personal.TxtFirstname.Text = "Jan"
            personal.TxtLastname.Text = "Jansen"
            personal.TxtBirthday.Focus()
            personal.TxtBirthday.Text = "25-12-1980"
            personal.TxtFirstname.Focus()
            frm.Contact.Addresses.Add(New Address With {.Street = "Main 1", .City = "Zwolle"})
            frm.Contact.Emails.Add(New Email With {.Email = "jan@example.org"})
            frm.Contact.Jobs.Add(New Job With {.Title = "Engineer", .Company = New Company With {.Name = "Acme"}})
            frm.Contact.Picture = New Picture With {.Name = "face", .Picture = New Drawing.Bitmap(4, 3)}
            frm.ToolStripItems("TlbEntityBaseSave").PerformClick()
            Dim titles As Integer = personal.CmbTitle.Items.Count
            frm.ToolStripItems("TlbEntityBaseRefresh").PerformClick()
            Assert.Equal(titles, personal.CmbTitle.Items.Count)

            Dim back As Contact = New ContactManager().GetContact(frm.Contact.Id)
            Assert.Equal("Jansen", back.Lastname)
            Assert.Equal(New Date(1980, 12, 25), back.BirthDate)
            Assert.Equal("Zwolle", back.Addresses.Single.City)
            Assert.Equal("jan@example.org", back.Emails.Single.Email)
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
    Public Sub AddressFormSavesTheCountryTypedInFull()
        NewBook()
        UI.Common.CountryInfo.Helpers.CountryHelper.Language = "en"
        Using frm As New FrmAddress()
            frm.Show()
            For Each key As Char In "Netherlands"
                UI.Common.Helpers.ComboboxFunctions.AutoCompleteLimitToList(frm.CntAddress.CmbCountry, New KeyPressEventArgs(key))
            Next
            frm.ToolStripItems("TlbEntityBaseSave").PerformClick()
            Assert.Equal("Netherlands", frm.CntAddress.CmbCountry.Text)
            Assert.Equal("NL", New AddressManager().GetAddress(frm.Address.Id).Country)
        End Using
    End Sub

    <UiFact>
    Public Sub CloningAContactSavesANewRecordWithTheSameData()
        NewBook()
        Dim original As New Contact With {.Firstname = "Jan", .Lastname = "Jansen"}
        original.Addresses.Add(New Address With {.City = "Zwolle"})
        original.Jobs.Add(New Job With {.Title = "Engineer", .Company = New Company With {.Name = "Acme"}})
        Call New ContactManager().Save(original)

        Using frm As New FrmContact(original)
            frm.Show()
            Dim cloned As Boolean = False
            AddHandler frm.EntityClone, Sub() cloned = True
            frm.ToolStripItems("TlbEntityBaseClone").PerformClick()
            Assert.True(cloned)
            Assert.True(frm.Contact.IsNew)
            frm.ToolStripItems("TlbEntityBaseSave").PerformClick()

            Assert.NotEqual(original.Id, frm.Contact.Id)
            Dim copy As Contact = New ContactManager().GetContact(frm.Contact.Id)
            Assert.Equal("Jan", copy.Firstname)
            Assert.StartsWith("Jansen ", copy.Lastname)
            Assert.Equal({"Zwolle"}, copy.Addresses.Select(Function(x) x.City))
            Assert.Equal({"Acme"}, copy.Jobs.Select(Function(x) x.Company.Name))
            Assert.Equal({"Acme"}, New ContactManager().GetContact(original.Id).Jobs.Select(Function(x) x.Company.Name))
        End Using
    End Sub

    <UiFact>
    Public Sub DeleteManagerDeletesTwoContactsAfterYes()
        NewBook()
        Dim a = SavedContact("A", Nothing, False), b = SavedContact("B", Nothing, False), c = SavedContact("C", Nothing, False)
        Dim mng As New EntityDeleteManager(Of Contact)(New ContactManager, {a, b})
        Dim deleted As Boolean = False
        AddHandler mng.AfterDelete, Sub() deleted = True
        Using t As New Timer With {.Interval = 100}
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
        Assert.Equal({"C"}, New ContactManager().GetContacts().Select(Function(x) x.Firstname))
    End Sub

    <UiFact>
    Public Sub BirthdayCalendarAndFavouritesGroupsListTheirContacts()
        NewBook()
        SavedContact("Soon", Date.Today.AddDays(3).AddYears(-30), False)
        SavedContact("Later", Date.Today.AddDays(100).AddYears(-30), False)
        SavedContact("Fav", Nothing, True)
        Using browser As New FrmGroupBrowser()
            browser.Show()
            Dim list = CType(browser.Controls.Find("LstTemplates", True).Single, ListView)
            Dim listed = Function(title As String)
                             list.SelectedItems.Clear()
                             list.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = title).Selected = True
                             Return New ContactManager().GetContactsByGroup(CType(browser.SelectedGroup, ContactGroup)).Select(Function(x) x.Firstname).ToArray
                         End Function
            Assert.Equal({"Soon"}, listed(UI.My.Resources.CommonLanguage.GroupBrowserBirthdayCalenderTitle))
            Assert.Equal({"Fav"}, listed(UI.My.Resources.CommonLanguage.GroupBrowserFavoriteContactsTitle))
        End Using
    End Sub

End Class
