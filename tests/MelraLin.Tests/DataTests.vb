Imports System.Drawing
Imports System.IO
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Query
Imports Xunit

''' <summary>
''' The address book file through the BLL, as the UI calls it, on new files in a temp folder. The
''' open file is shared state: tests that use it join the collection "AddressBookFile".
''' </summary>
<Collection("AddressBookFile")>
Public Class DataTests

    ''' <summary>
    ''' Each test gets a new empty book under a unique temp name. The book is made current, and its
    ''' path is returned.
    ''' </summary>
    Private Shared Function NewBook() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "melralin-" & Guid.NewGuid.ToString("N") & ".agg")
        BLL.Database.Settings.CreateDatabase(path)
        BLL.Database.Settings.DatabaseLocation = path
        Return path
    End Function

    ''' <summary>
    ''' The contact is saved at once, so the returned object already carries its stored Id.
    ''' </summary>
    Private Shared Function NewContact(ByVal first As String, ByVal last As String, ByVal birth As Date) As Contact
        Dim c As New Contact With {.Firstname = first, .Lastname = last, .BirthDate = birth}
        Call New ContactManager().Save(c)
        Return c
    End Function

    <Fact>
    Public Sub ContactWithItsRelationsIsSavedAndReadBack()
        NewBook()
        ' A newly created book must give 0 from the version check, in contrast to the positive
        ' result in VersionCheckRefusesNewerBook.
        Assert.Equal(0, BLL.Database.Settings.CheckDatabaseVersion())
        Dim png As New MemoryStream
        ' A 4 by 3 bitmap saved as PNG into memory gives a real image stream; the picture read
        ' back must keep that size.
        Call New Bitmap(4, 3).Save(png, Imaging.ImageFormat.Png)

        Dim c As New Contact With {.Firstname = "Jan", .Lastname = "Jansen"}
        c.Addresses.Add(New Address With {.Street = "Main 1", .City = "Zwolle"})
        c.Addresses.Add(New Address With {.Street = "Side 2", .City = "Amsterdam"})
        c.Emails.Add(New Email With {.Email = "jan@example.org"})
        c.Jobs.Add(New Job With {.Title = "Engineer", .Company = New Company With {.Name = "Acme"}})
        c.Tags.Add(New Tag With {.Name = "friend"})
        c.Categories.Add(New Category With {.Name = "Red", .Color = Color.Red})
        c.Picture = New Picture With {.Name = "face", .Picture = CType(Image.FromStream(png), Bitmap)}
        Call New ContactManager().Save(c)

        Dim back As Contact = New ContactManager().GetContact(c.Id)
        Assert.Equal("Jansen", back.Lastname)
        Assert.Equal(2, back.Addresses.Count)
        ' The default address read back is expected to be the second one added, not the first.
        Assert.Equal("Amsterdam", back.DefaultAddress.City)
        Assert.Equal("jan@example.org", back.DefaultEmail.Email)
        Assert.Equal("Acme", back.DefaultJob.Company.Name)
        Assert.Equal("Engineer", back.Jobs.Single.Title)
        Assert.Equal("friend", back.Tags.Single.Name)
        Assert.Equal(Color.Red.ToArgb, back.Categories.Single.Color.ToArgb)
        Assert.Equal(New Size(4, 3), back.Picture.Size)
        ' The company was saved only through the contact's job, yet it lists the contact as its
        ' employee. Saving the contact therefore stored both the company and the link.
        Assert.Equal("Jansen", New CompanyManager().GetCompany(back.DefaultJob.Company.Id).Employees.Single.Contact.Lastname)
        ' One address query asked for a contact's and then a company's addresses answers each.
        Dim kampen As New Company With {.Name = "Globex"}
        kampen.Addresses.Add(New Address With {.City = "Kampen"})
        Call New CompanyManager().Save(kampen)
        ' One query object is asked about two different owners in turn; the second answer must
        ' hold only the company's single address.
        Dim addresses As New DAL.QueryObjects.AddressQueryObject
        Assert.Equal(2, addresses.GetEntitiesByContact(back).Count)
        Assert.Equal("Kampen", addresses.GetEntitiesByCompany(kampen).Single.City)
        ' A second change of a saved contact's categories is saved too.
        c.Categories.Clear()
        Call New ContactManager().Save(c)
        Assert.Empty(New ContactManager().GetContact(c.Id).Categories)

        ' Compacting runs on the open book. The integrity check afterwards must return exactly one
        ' line, "ok".
        BLL.Database.Utilities.DefragmentateDatabase()
        Assert.Equal({"ok"}, BLL.Database.Utilities.IntegrityCheck())
    End Sub

    <Fact>
    Public Sub CriteriaSearchFiltersOnNameAndComingBirthday()
        NewBook()
        ' Birthdays are set relative to today, 5, 100 and 3 days ahead, so the result does not
        ' depend on the date the test runs.
        NewContact("Jan", "Jansen", Date.Today.AddDays(5).AddYears(-30))
        NewContact("Joop", "Janssens", Date.Today.AddDays(100).AddYears(-30))
        NewContact("Piet", "Pietersen", Date.Today.AddDays(3).AddYears(-40))

        Dim name As New Critirea(Of String) With {.Operator = Operators.LIKE, .SingleValue = "Jans%"}
        name.Field(Of Contact, String)(Function(x) x.Lastname)
        Dim birthday As New Critirea(Of Integer) With {.Operator = Operators.DATE_COMING, .SingleValue = 10}
        birthday.Field(Of Contact, Date)(Function(x) x.BirthDate)

        ' Both criteria must hold. The first contact matches the name and a birthday within 10
        ' days. The second matches the name, but its birthday is 100 days away. The third has its
        ' birthday in 3 days, but its name does not match.
        Dim found = New ContactManager().GetContacts({name, birthday})
        Assert.Equal({"Jansen"}, found.Select(Function(x) x.Lastname))

        ' A rule on the address of the contact's company reads the company's address, not the contact's.
        Dim own As New Contact With {.Lastname = "Own"}
        own.DefaultAddress = New Address With {.City = "Zwolle"}
        own.Addresses.Add(own.DefaultAddress)
        own.Jobs.Add(New Job With {.Title = "Clerk", .Company = New Company With {.Name = "Bare"}})
        Dim acme As New Company With {.Name = "Acme"}
        acme.DefaultAddress = New Address With {.City = "Kampen"}
        acme.Addresses.Add(acme.DefaultAddress)
        Dim viaJob As New Contact With {.Lastname = "ViaJob"}
        viaJob.Jobs.Add(New Job With {.Title = "Clerk", .Company = acme})
        For Each c In {own, viaJob}
            Call New ContactManager().Save(c)
        Next
        Dim companyAddress As New Critirea(Of Integer) With {.Operator = Operators.NOT_NULL}
        ' The path goes through DefaultJob.Company.DefaultAddress. The first contact has an
        ' address of its own, but its company has none, so only the second contact matches
        ' NOT_NULL.
        companyAddress.Field(Of Contact, Integer)(Function(x) x.DefaultJob.Company.DefaultAddress.Id)
        Assert.Equal({"ViaJob"}, New ContactManager().GetContacts({companyAddress}).Select(Function(x) x.Lastname))
    End Sub

    <Fact>
    Public Sub DeletedContactLosesItsLinks()
        NewBook()
        Dim c As New Contact With {.Lastname = "Gone"}
        c.Addresses.Add(New Address With {.City = "Zwolle"})
        c.Tags.Add(New Tag With {.Name = "old"})
        Call New ContactManager().Save(c)

        ' The delete is called through the base manager type, as generic callers reach it.
        Dim mgr As BaseManager(Of Contact) = New ContactManager()
        mgr.Delete({c})

        Assert.False(mgr.Exists(c.Id))
        Assert.Empty(New AddressManager().GetAddressesByContact(c))
        ' The address record is still readable after the delete, but its use count must have
        ' dropped to 0.
        Assert.Equal(0, New AddressManager().GetAddress(c.Addresses(0).Id).TimesUsed)
        Assert.Empty(New TagManager().GetTagsByContact(c))
    End Sub

    <Fact>
    Public Sub GroupWithRuleFilterListsMatchingContacts()
        NewBook()
        For Each city In {"Zwolle", "Amsterdam", "Zaandam"}
            Dim c As New Contact With {.Lastname = "Of " & city}
            c.Addresses.Add(New Address With {.City = city})
            Call New ContactManager().Save(c)
        Next

        Dim rule As New Critirea(Of String) With {.Operator = Operators.LIKE, .SingleValue = "Zw%"}
        ' Only one city starts with "Zw"; the other Z city starts with "Za" and must not match.
        rule.Field(Of Contact, String)(Function(x) x.DefaultAddress.City)
        Dim g As New ContactGroup With {.Name = "P", .EnableRulesFilter = True}
        g.Critiria.Add(rule)
        g.Columns.Add(New EntityColumn(EntityColumns.Contact_Lastname, 120))
        Call New GroupManager().Save(g)

        Dim back = CType(New GroupManager().GetGroup(g.Id), ContactGroup)
        ' The column list saved with the group must come back with its field.
        Assert.Equal(EntityColumns.Contact_Lastname, back.Columns.Single.Field)
        ' A list reloads with the same group, so its rules are queried again.
        For i As Integer = 1 To 2
            Dim found = New ContactManager().GetContactsByGroup(back)
            Assert.Equal({"Of Zwolle"}, found.Select(Function(x) x.Lastname))
        Next
    End Sub

    <Fact>
    Public Sub VersionCheckRefusesNewerBook()
        NewBook()
        ' A stored version higher than the book was created with must make the check return a
        ' positive value.
        DAL.Settings.Connection.DatabaseVersion = 6
        Assert.True(BLL.Database.Settings.CheckDatabaseVersion() > 0)
    End Sub

End Class
