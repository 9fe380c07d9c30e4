' Posts an exception report to a web endpoint as a URL-encoded form. The form holds the reporter's
' fields, the exception message and stack trace, operating system details, and the full names of
' all assemblies loaded in the current app domain. A fixed default endpoint is used unless an
' environment variable supplies another scheme and host. Any failure while building, sending or
' reading is shown in a message box and returns False.
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Web
Imports System.Windows.Forms

Public Class HttpSend
    ''' <summary>
    ''' Send an error as a report.
    ''' </summary>
    ''' <param name="ex">Exception.</param>
    ''' <remarks>Return if the error was successfully sent.</remarks>
    Public Function SendErrorByHttp(ex As Exception, [Name] As String, Email As String, Extra As String) As Boolean

        Try
            'Assemblies
            Dim sbAssemblies = New StringBuilder()
            Dim assemblies = AppDomain.CurrentDomain.GetAssemblies()

            For Each [assembly] As System.Reflection.Assembly In assemblies
                sbAssemblies.Append(String.Format("Loaded: {0}", [assembly].FullName) & vbCrLf)
            Next

            Dim sb = New StringBuilder()

            ' Each value is URL-encoded so that characters such as & or = inside a field cannot
            ' split it into extra form fields.
            sb.Append("name=" & HttpUtility.UrlEncode([Name]))
            sb.Append("&email=" & HttpUtility.UrlEncode(Email))
            sb.Append("&message=" & HttpUtility.UrlEncode(ex.Message))
            sb.Append("&stacktrace=" & HttpUtility.UrlEncode(ex.StackTrace))
            sb.Append("&extra=" & HttpUtility.UrlEncode(Extra))
            sb.Append("&os=" & HttpUtility.UrlEncode(My.Computer.Info.OSFullName & " " & My.Computer.Info.OSVersion & " " & My.Computer.Info.InstalledUICulture.ToString()))
            sb.Append("&assemblies=" & HttpUtility.UrlEncode(sbAssemblies.ToString()))

            ' ContentLength must be the UTF-8 byte count rather than the string length, because
            ' non-ASCII characters take more than one byte.
            Dim bytes = Encoding.UTF8.GetBytes(sb.ToString())

            Dim url = "http://reports.example/error_reporting_auto7.php"
            ' The environment variable MELRALIN_SERVER (e.g. http://127.0.0.1:8717) sends the report there, same path.
            If Environment.GetEnvironmentVariable("MELRALIN_SERVER") <> "" Then url = New Uri(New Uri(Environment.GetEnvironmentVariable("MELRALIN_SERVER")), New Uri(url).PathAndQuery).AbsoluteUri
            Dim [request] = WebRequest.Create(url)
            CType([request], HttpWebRequest).UserAgent = ".NET Framework MelraLin"

            [request].Method = "POST"
            [request].ContentType = "application/x-www-form-urlencoded"
            [request].ContentLength = CLng(bytes.Length)

            ' The body is written and the request stream is closed before GetResponse.
            Using stream As Stream = [request].GetRequestStream()
                stream.Write(bytes, 0, bytes.Length)
            End Using

            ' HttpWebRequest throws a WebException for error status codes, so those also reach the
            ' Catch and return False; the response body is only echoed to the console.
            Using [response] As WebResponse = [request].GetResponse()
                Console.WriteLine(CType([response], HttpWebResponse).StatusDescription)

                Using reader As New StreamReader([response].GetResponseStream())

                    Console.WriteLine(reader.ReadToEnd())

                End Using
            End Using
        Catch ex2 As Exception
            MessageBox.Show("Kan fout rapportage niet verzenden." & vbCrLf & vbCrLf & ex2.Message, "Fout", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        End Try

        Return True
    End Function
End Class
