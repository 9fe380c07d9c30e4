' Lets the user pull contacts from a ReaderController into a checkable table, inspect them, and
' save the checked ones through a ContactManager. Reading and saving each run on their own
' BackgroundWorker. Each worker pushes progress to a modal progress dialog, which the worker's
' completion handler closes. Only a search that completes without error fills the table and
' enables the insert button. Importing then closes the form whether or not saving succeeded. The
' status label shows checked versus total rows and is refreshed whenever loading finishes or a
' check box changes.
Imports MelraLin.UI.Components.Controls.ExtendedBasis
Imports System.ComponentModel
Imports MelraLin.UI.Import.Outlook.Controllers
Imports MelraLin.Domain.Enums
Imports MelraLin.UI.Components.Controls.Tables
Imports MelraLin.UI.Components.Forms.Dialogs

Public Class FrmOutlookImport

#Region "Constructors"

    ''' <summary>
    ''' Columns must all be added before LoadColumns builds them. Every column except the name gets
    ''' an explicit width as its second argument.
    ''' </summary>
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        'Add columns to contact Table
        LstContacts.AddColumn(EntityColumns.Contact_FullName)
        LstContacts.AddColumn(EntityColumns.Categorizable_List, 16)
        LstContacts.AddColumn(EntityColumns.Contact_Gender_Image, 16)

        LstContacts.AddColumn(EntityColumns.Contact_Email_Address, 175)
        LstContacts.AddColumn(EntityColumns.Contact_Job_Phone, 100)
        LstContacts.AddColumn(EntityColumns.Contact_Phone, 100)
        LstContacts.AddColumn(EntityColumns.Contact_Mobile, 100)
        ' The contact table has no columns for the mail language, the created and updated dates
        ' or the tags, so those are not shown.

        LstContacts.LoadColumns()

    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Releases the COM reference held by o when it is not Nothing. Any exception from the release
    ''' is shown to the user in a message box instead of being rethrown.
    ''' </summary>
    Public Shared Sub ReleaseCom(ByVal o As Object)
        Try
            If Not o Is Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(o)
            End If
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        Finally
            If Not o Is Nothing Then
                o = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when t contains at least one decimal digit anywhere, for example "Room 4B".
    ''' </summary>
    Private Function hasNumbers(ByVal t As String)
        Return System.Text.RegularExpressions.Regex.IsMatch(t, "\d")
    End Function

    ''' <summary>
    ''' Counts rows whose first cell is checked and writes "checked/total" to the status label, for
    ''' example 3 of 10 checked gives "3/10".
    ''' </summary>
    Private Sub UpdateStatsBar()
        Dim cnt As Integer = 0
        For i = 0 To LstContacts.RowCount - 1
            If Me.XptContactsTable.Rows(i).Cells(0).Checked Then
                cnt += 1
            End If
        Next

        Me.StaOutlookContacts.Text = cnt & "/" & XptContactsTable.Rows.Count

    End Sub

    ''' <summary>
    ''' Lets an in-memory RichTextBox turn plain text into RTF markup, which is read back from its
    ''' Rtf property before the control is disposed.
    ''' </summary>
    Function ConvertTextToRtf(ByVal input As String) As String

        ' Stays Nothing, and is returned as such, when the condition below is not met.
        Dim rtfString As String = Nothing

        If Not input Is String.Empty OrElse Not input.Trim = String.Empty _
        Then

            ' Create an instance of RichTextBox in memory
            ' with some text
            Using rTextBox As New RichTextBox
                rTextBox.Text = input

                ' Let's capture the RTF string
                rtfString = rTextBox.Rtf

            End Using

        End If

        Return rtfString

    End Function

    ''' <summary>
    ''' Searches for outlook information and show found contacts in a table
    ''' </summary>
    Sub SearchOutlook()

        ' The controller is shared by the worker thread, which fills it, and the completion
        ' handler, which reads its Contacts afterwards.
        Dim mngr As New ReaderController
        Dim count = mngr.ContactCount
        Dim background = New BackgroundWorker
        Dim barController As New FrmSimpleProgessBar

        ' Every contact read in this search is linked to one tag whose name is built from the
        ' resource format plus the current date and time.
        mngr.ImportTag = New MelraLin.Domain.Entities.Tag() With {.Name = String.Format(My.Resources.LanguageRecourse.ReadingOutlookTagName, Now.ToShortDateString(), Now.ToShortTimeString())}


        barController.Text = My.Resources.LanguageRecourse.ReadingOutlookProgressTitle

        background.WorkerReportsProgress = True

        'Bind Reporting Event
        AddHandler mngr.ProgressChanged, New ReaderController.ProgressChangedEventHandler(Sub(sender, e)
                                                                                              ' Relays the controller's progress through the
                                                                                              ' worker, so that the form's ProgressChanged
                                                                                              ' handler, not the reading thread, touches the
                                                                                              ' dialog.
                                                                                              background.ReportProgress(e.ProgressPercentage, e.UserState)
                                                                                          End Sub)

        'Search For Contacts
        AddHandler background.DoWork, New DoWorkEventHandler(Sub(sender, e)
                                                                ' The caller's UI culture arrives as the argument,
                                                                ' so resource lookups on the worker thread use the
                                                                ' same language as the form.
                                                                System.Threading.Thread.CurrentThread.CurrentUICulture = CType(e.Argument, Globalization.CultureInfo)
                                                                mngr.SearchForContacts()

                                                            End Sub)

        'Recieve of Reporting Event and Update Control Status
        AddHandler background.ProgressChanged, New ProgressChangedEventHandler(Sub(sender, e)

                                                                                   ' Runs on the form's thread. UserState carries the
                                                                                   ' text that the controller reported.
                                                                                   barController.Progress = e.ProgressPercentage
                                                                                   barController.Description = e.UserState

                                                                               End Sub)

        'Recieve on Thread Finished
        AddHandler background.RunWorkerCompleted, New RunWorkerCompletedEventHandler(Sub(sender, e)

                                                                                         barController.Close() ' Close Progress Window
                                                                                         ' A search that threw shows its error, and nothing
                                                                                         ' is listed or enabled.
                                                                                         If e.Error IsNot Nothing Then
                                                                                             MessageBox.Show(e.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                                                             Return
                                                                                         End If
                                                                                         ' Reached only after an error-free search. The
                                                                                         ' controller's collected contacts become the table's
                                                                                         ' rows.
                                                                                         LstContacts.Entities = mngr.Contacts
                                                                                         LstContacts.LoadEntities()
                                                                                         TlbOutlookInsert.Enabled = True

                                                                                     End Sub)

        ' The worker must start before ShowDialog, because ShowDialog blocks here until the
        ' completion handler closes the dialog, which makes the search modal for the user.
        background.RunWorkerAsync(Globalization.CultureInfo.CurrentUICulture)
        barController.ShowDialog()
    End Sub

    Sub ImportCheckedContacts()
        ' With nothing checked, the form simply closes and nothing is saved.
        Dim contacts = LstContacts.GetCheckedEntities
        If contacts.Count = 0 Then
            Me.Close()
            Exit Sub
        End If
        Dim background = New BackgroundWorker
        Dim barController As New FrmSimpleProgessBar

        barController.Text = My.Resources.LanguageRecourse.ImportingOutllokProgressTitle

        background.WorkerReportsProgress = True

        'Save Contacts
        AddHandler background.DoWork, New DoWorkEventHandler(Sub(sender, e)
                                                                System.Threading.Thread.CurrentThread.CurrentUICulture = CType(e.Argument, Globalization.CultureInfo)
                                                                ' workOnPercent counts the saved contacts, so the last
                                                                ' one reports 100. Count is never 0 here because of
                                                                ' the check above.
                                                                Dim workOnPercent = 0

                                                                ' The manager is created inside DoWork, so all
                                                                ' saving happens on the worker thread.
                                                                Dim mngr As New MelraLin.BLL.Managers.ContactManager

                                                                For Each cnt In contacts
                                                                    mngr.Save(cnt)
                                                                    workOnPercent += 1
                                                                    ' Integer division keeps the percentage whole. With
                                                                    ' 3 contacts the reports are 100*1\3=33, 100*2\3=66
                                                                    ' and 100*3\3=100, each labelled with the name just
                                                                    ' saved.
                                                                    background.ReportProgress(100 * workOnPercent \ contacts.Count, String.Format(My.Resources.LanguageRecourse.ImportingOutllokProgressDescription, cnt.FullName))
                                                                Next
                                                            End Sub)

        'Recieve of Reporting Event and Update Control Status
        AddHandler background.ProgressChanged, New ProgressChangedEventHandler(Sub(sender, e)

                                                                                   barController.Progress = e.ProgressPercentage
                                                                                   barController.Description = e.UserState

                                                                               End Sub)

        'Recieve on Thread Finished
        AddHandler background.RunWorkerCompleted, New RunWorkerCompletedEventHandler(Sub(sender, e)

                                                                                         barController.Close() ' Close Progress Window
                                                                                         ' The form also closes when saving raised an error,
                                                                                         ' because the completed event fires in both cases;
                                                                                         ' the error is shown first.
                                                                                         If e.Error IsNot Nothing Then MessageBox.Show(e.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                                                         Me.Close()

                                                                                     End Sub)

        ' As with the search, the worker starts before the blocking ShowDialog, and the completion
        ' handler ends that dialog.
        background.RunWorkerAsync(Globalization.CultureInfo.CurrentUICulture)
        barController.ShowDialog()
    End Sub

    ''' <summary>
    ''' Counts the checked entities against all table rows, for example 2 checked of 5 gives "2/5".
    ''' </summary>
    Private Sub UpdateStatusBar()
        StaOutlookContacts.Text = String.Format("{0}/{1}", LstContacts.GetCheckedEntities.Count, LstContacts.RowCount)
    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Searches for Contacts
    ''' </summary>
    Private Sub TlbOutlookConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbOutlookConnect.Click
        ' Runs a full new search and replaces the table's contents with its result.
        SearchOutlook()
    End Sub

    ''' <summary>
    ''' Checks every row. The counter follows through the check-changed handler only if CheckAll
    ''' raises that event.
    ''' </summary>
    Private Sub TlbOutlookSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbOutlookSelectAll.Click
        Me.LstContacts.CheckAll(True)
    End Sub

    Private Sub TlbOutlookDeselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbOutlookDeselectAll.Click
        Me.LstContacts.CheckAll(False)
    End Sub

    ''' <summary>
    ''' Saves the checked contacts, or just closes the form when none are checked.
    ''' </summary>
    Private Sub TlbOutlookInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbOutlookInsert.Click
        ImportCheckedContacts()
    End Sub

    Private Sub TlbOutlookReverseSelection_Click(sender As System.Object, e As System.EventArgs) Handles TlbOutlookReverseSelection.Click
        Me.LstContacts.ReverseChecks()
    End Sub

    ''' <summary>
    ''' A single click shows the clicked contact in the summary panel.
    ''' </summary>
    Private Sub LstContacts_EntityClicked(sender As Object, e As MelraLin.UI.Components.Events.CellMouseObjectEventArgs(Of MelraLin.Domain.Entities.Contact)) Handles LstContacts.EntityClicked
        LstSummary.Entity = e.Object
        LstSummary.LoadSummary()
    End Sub

    ''' <summary>
    ''' The selection buttons become usable once the table has rows, and the counter is recomputed
    ''' for the new row count.
    ''' </summary>
    Private Sub LstContacts_LoadingFinished(sender As Object, e As EventArgs) Handles LstContacts.LoadingFinished
        TlbOutlookDeselectAll.Enabled = True
        TlbOutlookSelectAll.Enabled = True
        TlbOutlookReverseSelection.Enabled = True
        UpdateStatusBar()
    End Sub

    ''' <summary>
    ''' A double click opens the contact in a modal property viewer, where its properties are
    ''' displayed.
    ''' </summary>
    Private Sub LstContacts_EntityDoubleClicked(sender As Object, e As MelraLin.UI.Components.Events.CellMouseObjectEventArgs(Of MelraLin.Domain.Entities.Contact)) Handles LstContacts.EntityDoubleClicked
        Dim pw As New MelraLin.UI.Components.PropertyViewer.PropertyViewer
        pw.SelectedObject = e.Object
        pw.ShowDialog()
    End Sub

    ''' <summary>
    ''' Keeps the "checked/total" label in step with each single check-box change.
    ''' </summary>
    Private Sub LstContacts_CellCheckChanged(sender As Object, e As XPTable.Events.CellCheckBoxEventArgs) Handles LstContacts.CellCheckChanged
        UpdateStatusBar()
    End Sub

#End Region

End Class
