Imports System.IO
Imports MelraLin.Lib
Imports MelraLin.Lib.Companies
Imports MelraLin.Lib.Contacts
Imports MelraLin.Lib.Groups
Imports Xunit

Public Class LibTests

    <Fact>
    Public Sub Version3FileKeepsContactCompanyLinkAndGroup()
        ' A unique file name in the temp folder, deleted again in Finally.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".gex")
        ' Creating the file also gives the Lib library the shared connection that every following
        ' Save and selection uses.
        Database.Connection.CreateDatabase(path)
        Try
            Dim company As New Company With {.Name = "Acme", .BindingOccupation = "Engineer"}
            company.Address.City = "Gent"
            company.Save()
            Dim contact As New Contact With {.Firstname = "Anna", .Lastname = "Peeters", .Birddate = New Date(1985, 3, 7)}
            contact(Contact.Telephones.Mobile) = "0470 11 22 33"
            contact.Save()
            ' The binding carries the company's BindingOccupation, which is read back below
            ' through WorkCompanies.
            CompanyFunctions.saveCompanyBinding(contact, company)
            Dim group As New Group(GroupFunctions.groupTypes.Contacts, "Friends")
            group.Save()
            group.addMember(contact.getId)

            ' Reopened as a user would: OpenDatabase checks the version the script wrote.
            Database.Connection.CloseDatabase(True)
            Database.Connection.OpenDatabase(path)

            Dim read As Contact = ContactSelections.selectAll().Single()
            Assert.Equal("Anna Peeters", read.getFullName())
            Assert.Equal(New Date(1985, 3, 7), read.Birddate)
            Assert.Equal("0470 11 22 33", read(Contact.Telephones.Mobile))
            ' The Save calls above set LastEdited to the current day.
            Assert.Equal(Date.Today, read.LastEdited)
            Dim work As Company = read.WorkCompanies.Single()
            Assert.Equal(Tuple.Create("Acme", "Gent", "Engineer"), Tuple.Create(work.Name, work.Address.City, work.BindingOccupation))
            Assert.Equal("Acme", CompanySelections.selectAll().Single().Name)
            Assert.Equal("Friends", read.getGroups().Single().Name)
            Dim readGroup As Group = GroupSelections.selectAll().Single()
            Assert.Equal("Anna", ContactSelections.selectContactsByGroup(readGroup.getId).Single().Firstname)
            ' An id without a record adds nothing to a contact list.
            Dim list As New ContactCollection From {read.getId, read.getId + 1}
            ' read.getId + 1 has no record, so the list returns only the one real Id.
            Assert.Equal({read.getId}, list.GetIdList())
        Finally
            ' Runs even when an assertion fails, so the connection is closed and the file removed
            ' in every case.
            Database.Connection.CloseDatabase(True)
            File.Delete(path)
        End Try
    End Sub

End Class
