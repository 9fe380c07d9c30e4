Imports MelraLin.UI.AutoUpdate
Namespace Forms.Dialogs
Partial Public Class FrmAutoUpdate

    ''' <summary>
    ''' Expects at least one release and treats the first one as the newest; its URL's ending picks
    ''' the installer extension, and the changelog shows every release passed in.
    ''' </summary>
    Public Sub New(ByVal newReleases As IEnumerable(Of VersionInformation))
        InitializeComponent()

        ' Cancel just closes the form, so a running download is stopped by the FormClosing handler
        ' rather than here.
        AddHandler BtnCancel.Click, AddressOf Me.Close
        Dim releaseInfo As VersionInformation = newReleases.ElementAtOrDefault(0)
        If releaseInfo.URL.ToLowerInvariant().EndsWith(".exe") Then
            setupFileType = ".exe"
        End If
        ' If the URL ends in neither extension, setupFileType stays Nothing; the temp name then
        ' has no extension and the download worker refuses to start.
        If releaseInfo.URL.ToLowerInvariant().EndsWith(".msi") Then
            setupFileType = ".msi"
        End If
        ' The tick count makes the temp file name unique for each dialog instance.
        tempDownloadLocation = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "MELRALIN7_UPDATE" & Now.Ticks & setupFileType)

        Me.NewReleases = newReleases
        LoadNewestVersionInfo()
        LoadChangelog()
    End Sub

    ''' <summary>
    ''' Raised only after the user agrees to run the downloaded installer and it has been launched.
    ''' </summary>
    Public Event CloseApplication(ByVal sender As Object, ByVal e As System.EventArgs)

    Private ReadOnly tempDownloadLocation As String
    Private ReadOnly setupFileType As String = Nothing

    Public Property NewReleases As IEnumerable(Of VersionInformation)

    Private Sub LoadNewestVersionInfo()
        Dim releaseInfo As VersionInformation = NewReleases.ElementAtOrDefault(0)
        Me.LblCurrentVersion.Text = Application.ProductVersion.ToString()

        Me.LblUpdatedVersion.Text = String.Format("{0} - ({1})", releaseInfo.Version.ToString, releaseInfo.PublishDate.ToShortDateString())

    End Sub

    Private Sub LoadChangelog()
        For Each release As VersionInformation In NewReleases
            ' Each release becomes its own group headed by its version, with its change messages
            ' as items under it.
            Dim lvi As New ListViewGroup(release.Version.ToString, HorizontalAlignment.Left)
            Me.LstChangelog.Groups.Add(lvi)
            For Each change As ChangeMessage In release.Changes
                Dim lvi2 As New ListViewItem(change.Type.ToString)
                lvi2.SubItems.Add(change.Message)
                ' The change type's numeric value is used directly as the index into the list
                ' view's image list.
                lvi2.ImageIndex = change.Type
                lvi2.Group = lvi
                Me.LstChangelog.Items.Add(lvi2)
            Next
        Next
    End Sub

    Private Sub DownloadUpdate() Handles BtnDownloadUpdate.Click
        ' The IsBusy check keeps repeated clicks from starting a second download on the same
        ' worker.
        If Not BgwDownloader.IsBusy Then
            Me.BgwDownloader.WorkerReportsProgress = True
            Me.BgwDownloader.WorkerSupportsCancellation = True
            Me.BgwDownloader.RunWorkerAsync()
        End If
    End Sub

    Private Sub FrmAutoUpdate_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing (Cancel) stops a running download; the worker then deletes the partial file.
        If BgwDownloader.IsBusy Then BgwDownloader.CancelAsync()
    End Sub

    Delegate Sub DownloadCompleteSafe(ByVal cancelled As Boolean)
    ''' <summary>
    ''' Runs on the UI thread via Invoke from the worker. A cancelled result covers both user aborts
    ''' and download errors.
    ''' </summary>
    Sub DownloadUpdateComplete(ByVal cancelled As Boolean)
        If cancelled Then
            MessageBox.Show(My.Resources.CommonLanguage.AutoUpdateDownloadAborted, My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)
            DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            If MessageBox.Show(My.Resources.CommonLanguage.AutoUpdateExecuteUpdate, My.Resources.CommonLanguage.MessageBoxQuestion, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                DialogResult = Windows.Forms.DialogResult.OK
                MelraLin.UI.Common.Extern.Launcher.Open(tempDownloadLocation)
                RaiseEvent CloseApplication(Me, New System.EventArgs)
            Else
                DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        End If
        ' Resets the bar after the result, whatever it was, so a later attempt starts from zero.
        Me.PrbProgress.Value = 0

    End Sub

    Delegate Sub ChangeTextsSafe(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer, ByVal speed As Double)
    Public Sub ChangeTexts(ByVal length As Long, ByVal position As Integer, ByVal percent As Integer, ByVal speed As Double)
        ' Byte counts are shown in KB, rounded to two places. For example, position 5120 and
        ' length 10240 at 50 percent show 5, 10 and 50. The speed argument is not displayed.
        Me.LblProgress.Text = String.Format(My.Resources.CommonLanguage.AutoUpdateProgressString, Math.Round(position / 1024, 2), Math.Round(length / 1024, 2), percent)
        Me.PrbProgress.Value = percent
    End Sub

    Private Sub GbwDownloader_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BgwDownloader.DoWork
        Dim response As System.Net.WebResponse

        Try
            If setupFileType = Nothing Then
                Throw New System.IO.InvalidDataException("Update URL is invalid!")
            End If
            response = System.Net.WebRequest.Create(NewReleases.ElementAtOrDefault(0).URL).GetResponse
        Catch ex As Exception
            MessageBox.Show(My.Resources.CommonLanguage.AutoUpdateErrorDownloadingUpdate, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim complete As New DownloadCompleteSafe(AddressOf DownloadUpdateComplete)
            Me.Invoke(complete, True)
            Exit Sub
        End Try

        ' ContentLength can be -1 when the server does not send it. The percent calculation below
        ' then falls back to 0.
        Dim length As Long = response.ContentLength

        Dim progress As New ChangeTextsSafe(AddressOf ChangeTexts)
        Me.Invoke(progress, length, 0, 0, 0)

        Dim fs As New System.IO.FileStream(tempDownloadLocation, IO.FileMode.Create)
        Dim position As Integer
        Dim sw As New Stopwatch
        Dim speed As Double = -1
        Dim swstops As Integer = 0
        While True

            ' Cancellation is checked once per chunk, so an abort takes effect after the current
            ' read finishes.
            If Me.BgwDownloader.CancellationPending Then
                Exit While
            End If

            sw.Start()


            Dim bytes(4095) As Byte
            ' Read may return fewer than 4096 bytes; only a return of 0 marks the end of the
            ' stream.
            Dim amount As Integer = response.GetResponseStream.Read(bytes, 0, 4096)

            position += amount

            ' For example, position 2048 of length 8192 gives 204800 / 8192 = 25 percent.
            Dim percent As Int16 = If(length > 0, (CLng(position) * 100) / length, 0)
            ' Progress is reported before the end-of-stream check, so the final full position is
            ' still shown.
            Me.Invoke(progress, length, position, percent, speed)

            If amount = 0 Then
                Exit While
            End If
            fs.Write(bytes, 0, amount)

            sw.Stop()

            swstops += 1

            If swstops >= 5 Then
                ' Speed assumes five full 4096-byte chunks, 20 KB, per measurement and gives bytes
                ' per second. Five chunks in 250 ms give 20480 / 0.25 = 81920.
                speed = 20 * 1024 / (sw.ElapsedMilliseconds / 1000)
                sw.Reset()
                swstops = 0
            End If
        End While

        response.GetResponseStream.Close()
        fs.Close()

        ' A pending cancellation means the loop was left early, so the partial file is deleted
        ' before reporting cancelled.
        If Me.BgwDownloader.CancellationPending Then
            IO.File.Delete(tempDownloadLocation)
            Dim complete As New DownloadCompleteSafe(AddressOf DownloadUpdateComplete)
            Me.Invoke(complete, True)
        Else
            Dim complete As New DownloadCompleteSafe(AddressOf DownloadUpdateComplete)
            Me.Invoke(complete, False)
        End If


    End Sub

    Private Sub LnkDonate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkDonate.LinkClicked
        Dim URL As New MelraLin.UI.Common.Extern.URL(True)
        URL.externUrl("http://www.donations-site.example/doneer.html")
    End Sub
End Class
End Namespace
