Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' The jobs that talk to the maker's servers, run against the local stand-in server.
''' </summary>
Public Class ServerTests

    Friend Shared Function StartServer(ByVal folder As String, ByVal releases As String) As MelraLin.Stubs.UpdateServer.Server
        ' Asks the system for a free loopback port by binding to port 0, then releases it so the
        ' stub server can bind that same port.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        ' The release list is written to a file in the test's folder, and the same folder is
        ' handed over as the one the server serves files from.
        Dim releasesFile = Path.Combine(folder, "releases.xml")
        File.WriteAllText(releasesFile, releases)
        Dim server As New MelraLin.Stubs.UpdateServer.Server(port, releasesFile, folder, Path.Combine(folder, "reports"))
        server.Start()
        ' The variable is process-wide, so every test clears it again in its Finally.
        Environment.SetEnvironmentVariable("MELRALIN_SERVER", server.BaseAddress)
        Return server
    End Function

    <Fact>
    Public Sub ErrorReportArrivesWithItsFields()
        ' A random folder per test keeps release lists, served files and reports from clashing
        ' between runs.
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName)
        Directory.CreateDirectory(folder)
        Dim server = StartServer(folder, "<MelraLin7/>")
        Try
            Dim ex As Exception
            Try
                ' Thrown and caught rather than just constructed, so the exception carries a stack
                ' trace naming this test method, which the last assertion looks for.
                Throw New InvalidOperationException("boom & bust")
            Catch e As Exception
                ex = e
            End Try
            Assert.True(New MelraLin.UI.ErrorHandling.HttpSend().SendErrorByHttp(ex, "Ann", "ann@example.org", "extra=text"))
            ' Single demands exactly one report file, so the send must have produced one report
            ' and no more.
            Dim report = File.ReadAllText(Directory.GetFiles(Path.Combine(folder, "reports")).Single)
            ' The ampersand arrives escaped, which shows the message is stored as escaped markup.
            Assert.Contains("boom &amp; bust", report)
            Assert.Contains("ann@example.org", report)
            Assert.Contains("extra=text", report)
            Assert.Contains("ErrorReportArrivesWithItsFields", report)
        Finally
            server.Stop()
            Environment.SetEnvironmentVariable("MELRALIN_SERVER", Nothing)
        End Try
    End Sub

    Private Shared Function Release(ByVal version As Version, ByVal url As String, ByVal change As String) As String
        ' Item type 1 is what the test below expects to come back as ChangeType.Added.
        Return String.Format("<release><version>{0}</version><url>{1}</url><published>2026-09-01</published><changelog><item type=""1"">{2}</item></changelog></release>", version, url, change)
    End Function

    <Fact>
    Public Sub UpdateCheckOffersOnlyANewerReleaseWithItsChangeLog()
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName)
        Directory.CreateDirectory(folder)
        ' Versions 0.1 and 1000.0 sit below and above the running version, so only the second may
        ' be offered.
        Dim older = Release(New Version(0, 1), "old.exe", "Nothing new.")
        Dim server = StartServer(folder, "<MelraLin7>" & older & Release(New Version(1000, 0), "new.exe", "Labels on sheets.") & "</MelraLin7>")
        Try
            Dim controller As New MelraLin.UI.AutoUpdate.AutoUpdateController With {.Silent = True}
            controller.CheckForUpdates()
            Dim offered = controller.NewVersionInformation.Single
            Assert.Equal(New Version(1000, 0), offered.Version)
            ' The offered URL is resolved against the server's base address under files/.
            Assert.Equal(server.BaseAddress & "files/new.exe", offered.URL)
            Assert.Equal("Labels on sheets.", offered.Changes.Single.Message)
            Assert.Equal(MelraLin.UI.AutoUpdate.ChangeMessage.ChangeType.Added, offered.Changes.Single.Type)

            ' The server reads the list anew on each check, so rewriting the file changes the next
            ' answer.
            File.WriteAllText(Path.Combine(folder, "releases.xml"), "<MelraLin7>" & older & "</MelraLin7>")
            controller.CheckForUpdates()
            Assert.False(controller.NewVersionAvailable)
            ' With nothing newer the list still exists, unlike the unreachable case below.
            Assert.NotNull(controller.NewVersionInformation)

            ' an unreachable server: no list at all, so no "most recent version" message either
            server.Stop()
            controller.CheckForUpdates()
            Assert.Null(controller.NewVersionInformation)
        Finally
            server.Stop()
            Environment.SetEnvironmentVariable("MELRALIN_SERVER", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' UiFact runs the test on its own STA thread that keeps pumping messages while the form's
    ''' download reports back.
    ''' </summary>
    <UiFact>
    Public Sub DownloadLandsInTheTempFolderWhole()
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName)
        Directory.CreateDirectory(folder)
        ' A VB upper bound of 300000 gives 300001 bytes; seed 13 makes the content the same on
        ' every run.
        Dim installer(300000) As Byte
        Call New Random(13).NextBytes(installer)
        File.WriteAllBytes(Path.Combine(folder, "setup.exe"), installer)
        Dim server = StartServer(folder, "<MelraLin7>" & Release(New Version(1000, 0), "setup.exe", "x") & "</MelraLin7>")
        ' Files already present are noted, so the download is found as the one new match.
        Dim before = Directory.GetFiles(Path.GetTempPath(), "MELRALIN7_UPDATE*.exe")
        Try
            Dim controller As New MelraLin.UI.AutoUpdate.AutoUpdateController With {.Silent = True}
            controller.CheckForUpdates()
            Dim question As String = Nothing
            Using form As New MelraLin.UI.Forms.Dialogs.FrmAutoUpdate(controller.NewVersionInformation), t As New Windows.Forms.Timer With {.Interval = 50}
                ' the download ends with the question whether to install now: answered No
                AddHandler t.Tick, Sub()
                                       ' Every modal form other than the dialog itself is the
                                       ' install question; its caption is kept and it is answered
                                       ' No.
                                       For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot form AndAlso x.Modal).ToList()
                                           question = f.Text
                                           f.DialogResult = DialogResult.No
                                       Next
                                   End Sub
                AddHandler form.Shown, Sub()
                                           t.Start()
                                           ' Clicked only once the form is shown, with the timer
                                           ' already polling for the question the download ends
                                           ' with.
                                           CType(form.Controls.Find("BtnDownloadUpdate", True).Single, Button).PerformClick()
                                       End Sub
                ' Declining the install leaves the dialog closing with Cancel.
                Assert.Equal(DialogResult.Cancel, form.ShowDialog())
            End Using
            Assert.Equal("Question", question)
            Dim downloaded = Directory.GetFiles(Path.GetTempPath(), "MELRALIN7_UPDATE*.exe").Except(before).Single
            Assert.Equal(installer, File.ReadAllBytes(downloaded))
            File.Delete(downloaded)
        Finally
            server.Stop()
            Environment.SetEnvironmentVariable("MELRALIN_SERVER", Nothing)
        End Try
    End Sub

End Class
