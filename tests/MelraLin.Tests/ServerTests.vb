Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' The jobs that talk to the maker's servers, run against the local stand-in server.
''' </summary>
Public Class ServerTests

    Friend Shared Function StartServer(ByVal folder As String, ByVal releases As String) As MelraLin.Stubs.UpdateServer.Server
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim releasesFile = Path.Combine(folder, "releases.xml")
        File.WriteAllText(releasesFile, releases)
        Dim server As New MelraLin.Stubs.UpdateServer.Server(port, releasesFile, folder, Path.Combine(folder, "reports"))
        server.Start()
        Environment.SetEnvironmentVariable("MELRALIN_SERVER", server.BaseAddress)
        Return server
    End Function

    <Fact>
    Public Sub ErrorReportArrivesWithItsFields()
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName)
        Directory.CreateDirectory(folder)
        Dim server = StartServer(folder, "<MelraLin7/>")
        Try
            Dim ex As Exception
            Try
                Throw New InvalidOperationException("boom & bust")
            Catch e As Exception
                ex = e
            End Try
            Assert.True(New MelraLin.UI.ErrorHandling.HttpSend().SendErrorByHttp(ex, "Ann", "ann@example.org", "extra=text"))
            Dim report = File.ReadAllText(Directory.GetFiles(Path.Combine(folder, "reports")).Single)
            Assert.Contains("boom &amp; bust", report)
            Assert.Contains("ann@example.org", report)
            Assert.Contains("extra=text", report)
            Assert.Contains("ErrorReportArrivesWithItsFields", report)
        Finally
            server.Stop()
            Environment.SetEnvironmentVariable("MELRALIN_SERVER", Nothing)
        End Try
    End Sub

End Class
