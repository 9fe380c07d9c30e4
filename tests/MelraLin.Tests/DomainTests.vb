Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Helpers
Imports MelraLin.Domain.Extensions
Imports Xunit

Public Class DomainTests

    <Fact>
    Public Sub EntityCollectionTracksDirtyStateAndRemovedItems()
        Dim tags As New EntityCollection(Of Tag) From {New Tag With {.Name = "a"}, New Tag With {.Name = "b"}}
        Dim changes As Integer
        AddHandler tags.CollectionChanged, Sub(s, e) changes += 1
        Assert.True(tags.IsDirty)
        ' The collection starts dirty after being filled. Both the collection and its first tag
        ' are marked clean here, so the next edit shows that changing one item makes the
        ' collection dirty again.
        tags.MarkClean()
        tags(0).MarkClean()

        ' The assertions below expect the name setter to trim the surrounding spaces, so the
        ' stored name is "a2".
        tags(0).Name = "  a2 "
        Assert.True(tags(0).IsDirty)
        Assert.Equal("a2", tags(0).Name)
        Assert.True(tags.IsDirty)

        tags.MarkClean()
        ' Moving the tag at index 1 to index 0 counts as a change, so the collection becomes dirty
        ' even though no item was edited.
        tags.Move(1, 0)
        Assert.Equal("b", tags(0).Name)
        Assert.True(tags.IsDirty)

        ' While SuspendEvents is True, RemoveAt raises no CollectionChanged, so the counter still
        ' holds the single event counted before this point.
        tags.SuspendEvents = True
        tags.RemoveAt(0)
        tags.SuspendEvents = False
        Assert.Equal(1, changes)
        ' A new entity that is removed is not kept for deletion.
        Assert.Empty(tags.RemovedItems)
        ' Two new entities are told apart, so removing the second keeps the first.
        Dim first As New Tag With {.Name = "x"}, second As New Tag With {.Name = "y"}
        Dim fresh As New EntityCollection(Of Tag) From {first, second}
        fresh.Remove(second)
        Assert.Same(first, fresh.Single())
    End Sub

    <Fact>
    Public Sub CriteriaAndColumnsGiveTheEntityPathsQueriesUse()
        ' Field takes the lambda and stores the member chain it walks as a dotted path.
        ' GetValues(0) returns the SingleValue that was set.
        Dim crit = New Critirea(Of String)() With {.Operator = Operators.LIKE, .SingleValue = "Jan%"}.Field(Of Contact, String)(Function(x) x.DefaultJob.Company.Name)
        Assert.Equal("DefaultJob.Company.Name", crit.Field)
        Assert.Equal("Jan%", crit.GetValues(0))

        ' HelperColumn maps an EntityColumns value to the dotted entity path a query filters on.
        Dim h = HelperColumn.GetInstance
        Assert.Equal("DefaultAddress.City", h.GetDatabaseFieldByColumn(EntityColumns.Contact_Address_City))
        Assert.Equal("DefaultJob.Company.DefaultEmail.Email", h.GetDatabaseFieldByColumn(EntityColumns.Contact_Company_Email_Address))
        ' General_Image has no path, so Nothing comes back. GetAliasFor maps a company's address
        ' column to the general address column.
        Assert.Null(h.GetDatabaseFieldByColumn(EntityColumns.General_Image))
        Assert.Equal(EntityColumns.Address_City, EntityColumns.Company_Address_City.GetAliasFor)
    End Sub

End Class
