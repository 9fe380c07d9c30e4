Imports System.IO
Imports MelraLin.UI.Common.CountryInfo
Imports MelraLin.UI.Common.CountryInfo.Helpers
Imports MelraLin.UI.Common.Helpers
Imports Xunit

Public Class CommonTests

    ''' <summary>
    ''' Each call makes its own new folder under the temp path, named by a fresh GUID, so no two
    ''' tests share a file. Only the folder is created; the returned file path does not exist yet.
    ''' </summary>
    Private Shared Function TempFile(name As String) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return Path.Combine(dir, name)
    End Function

    <Fact>
    Public Sub CountryHelper_BothWaysInBothLanguages_BlankStaysBlank()
        ' This path has no file behind it, so every lookup below has to work starting from a file
        ' that does not yet exist.
        Connection.DatabaseLocation = TempFile("CountryInfo.db")

        CountryHelper.Language = "en"
        Assert.Equal("Germany", CountryHelper.GetCountryByCode("DE"))
        Assert.Equal("DE", CountryHelper.GetCodeByCountry("Germany"))
        ' Blank input comes back blank in both directions, and the first entry of the localized
        ' list is itself blank.
        Assert.Equal("", CountryHelper.GetCountryByCode(""))
        Assert.Equal("", CountryHelper.LocalizedCountryList().First())

        ' Changing Language changes what the same lookups return: the code now gives the Dutch
        ' name, and a Dutch name maps back to its code.
        CountryHelper.Language = "nl"
        Assert.Equal("Duitsland", CountryHelper.GetCountryByCode("DE"))
        Assert.Equal("NL", CountryHelper.GetCodeByCountry("Nederland"))
        Assert.Equal("", CountryHelper.GetCodeByCountry(""))
    End Sub

    <Fact>
    Public Sub Options_ReadBackAfterRestart_RecentlyOpenedList()
        Dim location As String = TempFile("Options.db")
        MelraLin.UI.Settings.Connection.DatabaseLocation = location
        ' The scheme check runs before any setting is read. On a brand-new file the first
        ' assertion expects the default True.
        MelraLin.UI.Settings.Connection.CheckDatabaseScheme(2)

        Assert.True(MelraLin.UI.Settings.Configuration.ApplicationMessageApplicationExit)
        MelraLin.UI.Settings.Configuration.ApplicationMessageApplicationExit = False
        MelraLin.UI.Settings.Configuration.ApplicationWidth = 812
        MelraLin.UI.Settings.Configuration.ApplicationTreeviewAutoHidewWidth = 0.25
        MelraLin.UI.Settings.Configuration.ApplicationEntitylistAlternateColor = Color.FromArgb(255, 1, 2, 3)
        MelraLin.UI.Settings.Titles.Titles = {"Dr.", "Prof."}

        ' The program starts again: the file is checked anew, then read.
        MelraLin.UI.Settings.Connection.DatabaseLocation = location
        MelraLin.UI.Settings.Connection.CheckDatabaseScheme(2)
        ' Each value written above must come back unchanged after the second check, including the
        ' fractional width, so the check may not reset values that already exist.
        Assert.False(MelraLin.UI.Settings.Configuration.ApplicationMessageApplicationExit)
        Assert.Equal(812, MelraLin.UI.Settings.Configuration.ApplicationWidth)
        Assert.Equal(0.25, MelraLin.UI.Settings.Configuration.ApplicationTreeviewAutoHidewWidth)
        ' Color equality also compares how a colour was made, not only its channels, so only the
        ' ARGB integers are compared.
        Assert.Equal(Color.FromArgb(255, 1, 2, 3).ToArgb(), MelraLin.UI.Settings.Configuration.ApplicationEntitylistAlternateColor.ToArgb())
        Assert.Equal({"Dr.", "Prof."}, MelraLin.UI.Settings.Titles.Titles)

        Dim db = MelraLin.UI.Settings.RecentlyOpened.LastOpendTypes.Database
        MelraLin.UI.Settings.RecentlyOpened.insertPath("/books/a.apdb", db)
        MelraLin.UI.Settings.RecentlyOpened.insertPath("/books/b.apdb", db)
        ' Inserting a path that is already listed adds no second entry: three inserts of two
        ' distinct paths leave two entries, in the order asserted below.
        MelraLin.UI.Settings.RecentlyOpened.insertPath("/books/a.apdb", db)
        Assert.Equal({"/books/a.apdb", "/books/b.apdb"}, MelraLin.UI.Settings.RecentlyOpened.getPaths(db))
        MelraLin.UI.Settings.RecentlyOpened.deleteAll(db)
        Assert.Empty(MelraLin.UI.Settings.RecentlyOpened.getPaths(db))
    End Sub

    <Fact>
    Public Sub FileAccess_MissingReadOnlyAndInUseFile()
        ' Nothing exists at this path yet, and the helper is expected to report a missing file as
        ' Ok.
        Dim file As String = TempFile("book.apdb")
        Assert.Equal(FileAccessHelper.FilePermissionsResult.Ok, FileAccessHelper.ValidFilePermission(file))

        IO.File.WriteAllText(file, "x")
        ' Setting IsReadOnly in the initializer changes the file's attribute immediately, before
        ' the next check runs.
        Dim info As New FileInfo(file) With {.IsReadOnly = True}
        ' The system lets root write to a read-only file; any other user is refused.
        Assert.Equal(If(Environment.UserName = "root", FileAccessHelper.FilePermissionsResult.Ok, FileAccessHelper.FilePermissionsResult.NoAccess),
                     FileAccessHelper.ValidFilePermission(file))

        info.IsReadOnly = False
        ' FileShare.None holds an exclusive handle for the whole Using block, so the helper's own
        ' attempt to open the file is refused and must be reported as in use by another process.
        Using IO.File.Open(file, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            Assert.Equal(FileAccessHelper.FilePermissionsResult.FileInUseByOtherProcess, FileAccessHelper.ValidFilePermission(file))
        End Using
    End Sub

End Class
