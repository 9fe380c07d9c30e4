Imports System.Xml
Imports MelraLin.UI.Forms.Dialogs


Namespace AutoUpdate
Public Class AutoUpdateController


    ''' <summary>
    ''' Url where latest version information is available
    ''' </summary>
    ''' <remarks>The query string paramter curversion is passed containing the application version number.</remarks>
    Const UPDATE_SERVER_URL As String = "https://autoupdate.example/7/autoupdate7.php?curversion={0}"
    Private _newVersionInformation As IEnumerable(Of VersionInformation)

    ''' <summary>
    ''' Silent mode, no messages are shown unless updates are available
    ''' </summary>
    Public Property Silent As Boolean = False

    ''' <summary>
    ''' List of available versions as returned by the update server.
    ''' Use the ShowUpdateUI method to show the version information to the user
    ''' </summary>
    Public ReadOnly Property NewVersionInformation As IEnumerable(Of VersionInformation)
        Get
            Return _newVersionInformation
        End Get

    End Property

    ''' <summary>
    ''' Boolean indicating whether a new version is available
    ''' </summary>
    Public ReadOnly Property NewVersionAvailable As Boolean
        Get
            If _newVersionInformation IsNot Nothing Then
                Return _newVersionInformation.Any
            Else
                Return False
            End If
        End Get
    End Property

    Public Property Addressbook As AddressBook = New AddressBook()

    ''' <summary>
    ''' The parent window owning any UI resulting from this class (optionally set, can be left to null and
    ''' the UI window will always be the 'top level' window). If you build a UI on top of this class then you can either
    ''' set your form explicitly or just take the IWin32Window that comes out of the winforms controls e.g. Me.FindForm()
    ''' </summary>
    Public Property Parent As System.Windows.Forms.IWin32Window
 

    ''' <summary>
    ''' Shows the updates available window, includes a textbox containing the changelog and an update button
    ''' </summary>
    Public Function ShowUpdateUI() As DialogResult
        If NewVersionAvailable Then

            Dim fu = New FrmAutoUpdate(NewVersionInformation)
            AddHandler fu.CloseApplication, AddressOf CloseApplication
            Return fu.ShowDialog(Parent)
        Elseif Silent = False AndAlso NewVersionInformation IsNot Nothing Then
            'if not in silent mode then show say that there is no new version (after a failed check the error was shown)
            MessageBox.Show(My.Resources.CommonLanguage.AutoUpdateMostRecentVersion,
                            My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Function

    ''' <summary>
    ''' Checks for updates and stores a list of available updates
    ''' </summary>
    Public Sub CheckForUpdates()
        'get infos about newer versions
        Dim cv As String = Application.ProductVersion.ToString
        Dim url As String = String.Format(UPDATE_SERVER_URL, cv)
        'the environment variable MELRALIN_SERVER (e.g. http://127.0.0.1:8717) sends the request there, same path
        If Environment.GetEnvironmentVariable("MELRALIN_SERVER") <> "" Then url = New Uri(New Uri(Environment.GetEnvironmentVariable("MELRALIN_SERVER")), New Uri(url).PathAndQuery).AbsoluteUri
        Dim doc As XmlDocument = GetRemoteXML(url)

        _newVersionInformation = ExtractXML(doc)

    End Sub

    Private Sub CloseApplication(sender As Object, e As EventArgs)
        'responsible for closing the application
        'the reason it is done here is that this update user control may
        'be used as a dll in other applications, so it needs to have its
        'close procedure explicitly overriden (and may be done differently)
        Addressbook.CloseAddressBook()
        End
    End Sub


    Private Function ExtractXML(ByVal doc As XmlDocument) As List(Of VersionInformation)

        'extract releases from the autoupdating xml file, if
        'the required elements are not present the xml file
        'should be considered to be invalid (either corrupt
        'or has been replaced with something else)
        Dim versions As New List(Of VersionInformation)
        If doc Is Nothing Then
            Return Nothing
        End If
        Dim releaseNodes As XmlNodeList = doc.SelectNodes("/MelraLin7/release")
        If releaseNodes.Count = 0 Then
            Return versions
        End If

        For Each rN As XmlElement In releaseNodes
            'create the individual version details
            Dim release As New VersionInformation
            release.Version = New Version(rN.Item("version").InnerText)
            release.URL = rN.Item("url").InnerText
            release.PublishDate = DateTime.Parse(rN.Item("published").InnerText, Globalization.CultureInfo.InvariantCulture)

            If rN.Item("changelog").ChildNodes.Count <> 0 Then
                For Each cN As XmlElement In rN.Item("changelog")
                    'individual changelog item
                    Dim change As New ChangeMessage
                    change.Message = cN.InnerText
                    change.Type = CInt(cN.Attributes("type").InnerText)

                    release.Changes.Add(change)
                Next
            Else
                Dim change As New ChangeMessage
                change.Message = My.Resources.CommonLanguage.AutoUpdateNoChangelog
                change.Type = ChangeMessage.ChangeType.Message
                release.Changes.Add(change)

            End If
            versions.Add(release)
        Next

        Return versions
    End Function

    Private Function GetRemoteXML(ByVal URL As String) As XmlDocument

        Dim rxml As XmlDocument = Nothing

        Try
            rxml = New XmlDocument
            rxml.XmlResolver = Nothing
            Dim settings As New XmlReaderSettings
            settings.DtdProcessing = DtdProcessing.Prohibit
            Using reader As XmlReader = XmlReader.Create(URL, settings)
                rxml.Load(reader)
            End Using
        Catch ex As Exception
            rxml = Nothing
            If Silent = False Then
                MessageBox.Show(My.Resources.CommonLanguage.AutoUpdateErrorDownloading & vbNewLine & vbNewLine & ex.Message, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            'suppress error in silent mode
        End Try

        Return rxml
    End Function

End Class

Public Class ChangeMessage
    Property Message As String
    Property Type As ChangeType = ChangeType.Fixed

    Public Sub New()

    End Sub

    Public Sub New(ByVal message As String)
        Me.Message = message
    End Sub

    Public Sub New(ByVal message As String, ByVal type As ChangeType)
        Me.Message = message
        Me.Type = type
    End Sub

    Enum ChangeType
        Message = 0
        Added = 1
        Fixed = 2
        Changed = 3
        Deleted = 4
    End Enum
End Class
Public Class VersionInformation
    Property Version As Version
    Property PublishDate As DateTime
    Property Changes As IList(Of ChangeMessage) = New List(Of ChangeMessage)
    Property URL As String

    Public Sub New()

    End Sub
    Public Sub New(ByVal version As Version)
        Me.Version = version
    End Sub
    Public Sub New(ByVal version As Version, ByVal publishDate As DateTime)
        Me.Version = version
        Me.PublishDate = publishDate
    End Sub
End Class

End Namespace
