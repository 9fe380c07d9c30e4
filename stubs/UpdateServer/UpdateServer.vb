' Stands in for the maker's update server (AutoUpdateController's autoupdate7.php) and error report
' server (HttpSend's error_reporting_auto7.php), which can't be had here. Listens on 127.0.0.1 only:
'   GET  any path with ?curversion=V -> <MelraLin7> holding the releases of the releases file that are
'                                       newer than V, newest first; a bare file name as url becomes
'                                       this server's /files/NAME
'   GET  /files/NAME                 -> installer NAME from the files folder, if a release names it
'   POST any path, form-encoded      -> the fields stored as one XML file in the reports folder
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web
Imports System.Xml

Public Class Server

    Private ReadOnly _listener As New HttpListener
    Private ReadOnly _releasesFile As String
    Private ReadOnly _filesFolder As String
    Private ReadOnly _reportsFolder As String
    Private _reportCount As Integer

    Public ReadOnly Property BaseAddress As String

    Public Sub New(port As Integer, releasesFile As String, filesFolder As String, reportsFolder As String)
        BaseAddress = String.Format("http://127.0.0.1:{0}/", port)
        _listener.Prefixes.Add(BaseAddress)
        _releasesFile = releasesFile
        _filesFolder = filesFolder
        _reportsFolder = reportsFolder
    End Sub

    Public Sub Start()
        Directory.CreateDirectory(_reportsFolder)
        _listener.Start()
        Dim worker As New Threading.Thread(AddressOf Listen) With {.IsBackground = True}
        worker.Start()
    End Sub

    Public Sub [Stop]()
        _listener.Close()
    End Sub

    Private Sub Listen()
        While True
            Dim context As HttpListenerContext
            Try
                context = _listener.GetContext()
            Catch ex As Exception
                If _listener.IsListening Then Continue While
                Return
            End Try
            Try
                Serve(context)
            Catch ex As Exception
                Console.Error.WriteLine(ex)
                Answer(context, 500, "text/plain", ex.Message)
            End Try
        End While
    End Sub

    Private Sub Serve(context As HttpListenerContext)
        Dim request = context.Request
        Console.WriteLine("{0} {1}", request.HttpMethod, request.Url.PathAndQuery)
        If request.HttpMethod = "POST" Then
            StoreReport(context)
        ElseIf request.HttpMethod = "GET" AndAlso request.QueryString("curversion") IsNot Nothing Then
            AnswerReleases(context, request.QueryString("curversion"))
        ElseIf request.HttpMethod = "GET" AndAlso request.Url.AbsolutePath.StartsWith("/files/") Then
            SendFile(context, Uri.UnescapeDataString(request.Url.AbsolutePath.Substring("/files/".Length)))
        Else
            Answer(context, 404, "text/plain", "Not found")
        End If
    End Sub

    ' Missing parts count as 0, so 7.1 and 7.1.0.0 are the same version.
    Private Shared Function Normalized(v As Version) As Version
        Return New Version(v.Major, v.Minor, Math.Max(v.Build, 0), Math.Max(v.Revision, 0))
    End Function

    Private Function Releases() As IEnumerable(Of XElement)
        Return XDocument.Load(_releasesFile).Root.Elements("release")
    End Function

    Private Sub AnswerReleases(context As HttpListenerContext, curversion As String)
        ' Only the leading numbers count: 18.7.0-release-1 or 1.0.0+commit reads as 18.7.0 or 1.0.0.
        Dim current As Version = Nothing
        Dim leading As String = Text.RegularExpressions.Regex.Match(curversion, "^\d+(\.\d+){0,3}").Value
        If Not Version.TryParse(If(leading.Contains("."), leading, leading & ".0"), current) Then
            Answer(context, 400, "text/plain", "curversion is not a version: " & curversion)
            Return
        End If
        Dim newer = From r In Releases()
                    Let v = Normalized(Version.Parse(r.Element("version").Value.Trim()))
                    Where v > Normalized(current)
                    Order By v Descending
                    Select New XElement(r)
        Dim root As New XElement("MelraLin7")
        For Each release In newer
            Dim url = release.Element("url")
            If url IsNot Nothing AndAlso Not Uri.IsWellFormedUriString(url.Value.Trim(), UriKind.Absolute) Then
                url.Value = BaseAddress & "files/" & Uri.EscapeDataString(url.Value.Trim())
            End If
            root.Add(release)
        Next
        Answer(context, 200, "text/xml; charset=utf-8", root.ToString())
    End Sub

    Private Sub SendFile(context As HttpListenerContext, name As String)
        Dim named = Releases().Any(Function(r) r.Element("url") IsNot Nothing AndAlso Path.GetFileName(r.Element("url").Value.Trim()) = name)
        Dim file = Path.Combine(_filesFolder, Path.GetFileName(name))
        If Not named OrElse Not IO.File.Exists(file) Then
            Answer(context, 404, "text/plain", "No such installer: " & name)
            Return
        End If
        Dim response = context.Response
        response.ContentType = "application/octet-stream"
        response.ContentLength64 = New FileInfo(file).Length
        Using source = IO.File.OpenRead(file)
            source.CopyTo(response.OutputStream)
        End Using
        response.Close()
    End Sub

    Private Sub StoreReport(context As HttpListenerContext)
        Dim request = context.Request
        If Not If(request.ContentType, "").StartsWith("application/x-www-form-urlencoded") Then
            Answer(context, 415, "text/plain", "Expected a form-encoded body")
            Return
        End If
        Dim body As String
        Using reader As New StreamReader(request.InputStream, Encoding.UTF8)
            body = reader.ReadToEnd()
        End Using
        Dim fields = HttpUtility.ParseQueryString(body, Encoding.UTF8)
        Dim report As New XElement("errorreport",
                                   New XAttribute("received", DateTime.UtcNow.ToString("o")),
                                   New XAttribute("path", request.Url.AbsolutePath),
                                   New XAttribute("useragent", If(request.UserAgent, "")))
        For Each key In fields.AllKeys.Where(Function(k) Not String.IsNullOrEmpty(k))
            report.Add(New XElement(XmlConvert.EncodeLocalName(key), fields(key)))
        Next
        Dim number = Threading.Interlocked.Increment(_reportCount)
        Dim file = Path.Combine(_reportsFolder, String.Format("report-{0:yyyyMMdd-HHmmss-fff}-{1}.xml", DateTime.UtcNow, number))
        report.Save(file)
        Answer(context, 200, "text/plain", "Report stored as " & Path.GetFileName(file))
    End Sub

    Private Shared Sub Answer(context As HttpListenerContext, status As Integer, contentType As String, text As String)
        Dim bytes = Encoding.UTF8.GetBytes(text)
        Dim response = context.Response
        response.StatusCode = status
        response.ContentType = contentType
        response.ContentLength64 = bytes.Length
        response.OutputStream.Write(bytes, 0, bytes.Length)
        response.Close()
    End Sub
End Class

Module Program

    Function Main(args As String()) As Integer
        Dim port As Integer
        If args.Length <> 4 OrElse Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("Usage: UpdateServer PORT RELEASES.xml INSTALLERS-FOLDER REPORTS-FOLDER")
            Return 2
        End If
        Dim server As New Server(port, Path.GetFullPath(args(1)), Path.GetFullPath(args(2)), Path.GetFullPath(args(3)))
        server.Start()
        Console.WriteLine("Listening on " & server.BaseAddress)
        ' Serves until the process is ended.
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
        Return 0
    End Function
End Module
