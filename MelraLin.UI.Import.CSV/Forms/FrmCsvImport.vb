' Lets the user pick a CSV file, parse it in the background with a chosen delimiter and encoding,
' map its columns onto Contact fields in a matching grid, validate the cells and save the
' resulting contacts. The constructor builds the list of target fields, each a localized display
' name plus a setter that receives the raw cell string, and hands it to the grid. OpenCsvFile runs
' BrowseCsvFile, then FrmSettings, then a BackgroundWorker that parses the file and binds the
' DataTable; ImportCheckedContacts turns the grid into contacts and saves them on a second worker
' behind a modal progress dialog. The email and address setters share NewEmailMap and
' GetAddressOrNew, so equal addresses reuse one Email instance and each contact gets at most one
' Address. LstResults logs progress, malformed lines and invalid cells, and double-clicking an
' invalid-cell entry scrolls the grid to that cell.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Linq.Expressions
Imports System.Threading
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Components.Forms.Dialogs
Imports MelraLin.UI.Import.CSV.Converters
Imports MelraLin.UI.Import.CSV.CsvParser
Imports MelraLin.UI.Import.CSV.MatchingDataGrid

Namespace Forms
''' <summary>
''' Import form; the open-file button is wired in the constructor with AddHandler, while the other
''' toolbar and grid events are bound through Handles clauses below.
''' </summary>
Public Class FrmCsvImport
    ''' <summary>
    ''' Upper bound on parsed columns: a table with 1000 columns is shown, one with 1001 is rejected
    ''' in OpenCsvFile's completion handler.
    ''' </summary>
    Const COLUMN_LIMIT = 1000

#Region " Constructors "

    ''' <summary>
    ''' Builds the field list in the order the user sees it, then assigns it to the grid in one step
    ''' at the end.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Handlers
        AddHandler TlbCsvOpenFile.Click, AddressOf OpenCsvFile

        ' Stellt die auszulesenden Felder dar
        Dim clmList As List(Of IMatchingDataGridField) = New List(Of IMatchingDataGridField)
        ' Each entry pairs a display name, taken from the Contact property through EntityHelper,
        ' with a setter that writes the cell text onto the Contact being built; the generic
        ' argument and the setter's parameter type differ for some fields.
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Firstname), _
                                                                  .Expression = Sub(cnt As Contact, val As String) cnt.Firstname = val})
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Middlename), _
                                                                  .Expression = Sub(cnt As Contact, val As String) cnt.Middlename = val})
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Lastname), _
                                                                  .Expression = Sub(cnt As Contact, val As String) cnt.Lastname = val})
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Initials), _
                                                                  .Expression = Sub(cnt As Contact, val As String) cnt.Initials = val})
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Title), _
                                                                  .Expression = Sub(cnt As Contact, val As String) cnt.Title = val})
        ' CDate converts the text using the current culture's date rules, so "03/04/2001" gives a
        ' different date under different cultures, and text it cannot read as a date makes it
        ' throw.
        clmList.Add(New CsvMatchingDataGridField(Of DateTime) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, DateTime)(Function(x) x.BirthDate), _
                                                                    .Expression = Sub(cnt As Contact, val As String) cnt.BirthDate = CDate(val)})
        ' The conversion from text to the enum value is done by StringToGender.CGender inside the
        ' setter, not by the generic argument.
        clmList.Add(New CsvMatchingDataGridField(Of Domain.Enums.Gender) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, Domain.Enums.Gender)(Function(x) x.Gender), _
                                                                               .Expression = Sub(cnt As Contact, val As String) cnt.Gender = StringToGender.CGender(val)})      ' ATTENTION: val is a STRING, here!
        ' Nationality is stored as the raw string; StringToCountry appears only as the field's
        ' generic argument.
        clmList.Add(New CsvMatchingDataGridField(Of StringToCountry) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Nationality), _
                                                                            .Expression = Sub(cnt As Contact, val As String) cnt.Nationality = val})                            ' ATTENTION: val is a STRING, here!
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.BirthPlace), _
                                                                  .Expression = Sub(cnt As Contact, val As String) cnt.BirthPlace = val})
        ' Same pattern as Nationality: the country text is stored unchanged on the contact.
        clmList.Add(New CsvMatchingDataGridField(Of StringToCountry) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.BirthCountry), _
                                                                           .Expression = Sub(cnt As Contact, val As String) cnt.BirthCountry = val})                            ' ATTENTION: val is a STRING, here!
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.BankAccount), _
                                                                  .Expression = Sub(cnt As Contact, val As String) cnt.BankAccount = val})
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Phone), _
                                                                  .Expression = Sub(cnt As Contact, val As String) cnt.Phone = val})
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Mobile), _
                                                                  .Expression = Sub(cnt As Contact, val As String) cnt.Mobile = val})
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Fax), _
                                                                  .Expression = Sub(cnt As Contact, val As String) cnt.Fax = val})
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.IM), _
                                                                  .Expression = Sub(cnt As Contact, val As String) cnt.IM = val})
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Website), _
                                                                  .Expression = Sub(cnt As Contact, val As String) cnt.Website = val})

        ' Spezialfall - Da nur felder eines Items auf einmal ausgelesen werden (kein IEnumerable fortpflanzung), muss das ganze in einem Sub vorgenommen werden
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, Email)(Function(x) x.DefaultEmail) & Space(1) & 1, _
                                                                  .Expression = Sub(cnt As Contact, val As String)
                                                                                    ' In diesem Spezialfall gehen wir davon aus, dass die Email-Adressen hirarchisch korrekt importiert werden.
                                                                                    ' D.h. email1 hat einen "höheren" wert als Email2 und Email3, der somit vor Email 2 und 3 in die EmailListe des Kontakts geadded wird
                                                                                    If Not String.IsNullOrWhiteSpace(val) Then
                                                                                        ' Blank or whitespace-only cells add nothing, so a
                                                                                        ' row with only Email 2 filled gets a list with a
                                                                                        ' single entry.
                                                                                        cnt.Emails.Add(GetEmailOrExisting(val))
                                                                                    End If
                                                                                End Sub})
        ' The five email fields are distinguished only by the number appended to the same
        ' localized name, for example "... 2".
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, Email)(Function(x) x.DefaultEmail) & Space(1) & 2, _
                                                                  .Expression = Sub(cnt As Contact, val As String)
                                                                                    If Not String.IsNullOrWhiteSpace(val) Then
                                                                                        ' GetEmailOrExisting keys on the exact string, so
                                                                                        ' two rows sharing an address get the same Email
                                                                                        ' object.
                                                                                        cnt.Emails.Add(GetEmailOrExisting(val))
                                                                                    End If
                                                                                End Sub})
        ' Identical setter to the other email fields; only the displayed suffix differs.
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, Email)(Function(x) x.DefaultEmail) & Space(1) & 3, _
                                                                  .Expression = Sub(cnt As Contact, val As String)
                                                                                    If Not String.IsNullOrWhiteSpace(val) Then
                                                                                        cnt.Emails.Add(GetEmailOrExisting(val))
                                                                                    End If
                                                                                End Sub})
        ' Fourth email column, handled exactly like the first three.
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, Email)(Function(x) x.DefaultEmail) & Space(1) & 4, _
                                                                  .Expression = Sub(cnt As Contact, val As String)
                                                                                     If Not String.IsNullOrWhiteSpace(val) Then
                                                                                         cnt.Emails.Add(GetEmailOrExisting(val))
                                                                                     End If
                                                                                 End Sub})
        ' Fifth and last email column; any further addresses in the file have no field to map to.
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Contact, Email)(Function(x) x.DefaultEmail) & Space(1) & 5, _
                                                                  .Expression = Sub(cnt As Contact, val As String)
                                                                                     If Not String.IsNullOrWhiteSpace(val) Then
                                                                                         cnt.Emails.Add(GetEmailOrExisting(val))
                                                                                     End If
                                                                                 End Sub})

        ' Spezialfall - Da nur felder eines Items auf einmal ausgelesen werden (kein IEnumerable fortpflanzung), muss das ganze in einem Sub vorgenommen werden
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Street), _
                                                                  .Expression = Sub(cnt As Contact, val As String)
                                                                                    ' The blank check comes before GetAddressOrNew, so a
                                                                                    ' contact whose address cells are all empty never
                                                                                    ' receives an Address at all.
                                                                                    If Not String.IsNullOrWhiteSpace(val) Then
                                                                                        ' The first non-blank address cell creates the
                                                                                        ' address; later address fields of the same row
                                                                                        ' write into that same instance.
                                                                                        GetAddressOrNew(cnt).Street = val
                                                                                    End If
                                                                                End Sub})
        ' House number is kept as text, so values such as "12a" pass through unchanged.
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Number), _
                                                                  .Expression = Sub(cnt As Contact, val As String)
                                                                                    If Not String.IsNullOrWhiteSpace(val) Then
                                                                                        GetAddressOrNew(cnt).Number = val
                                                                                    End If
                                                                                End Sub})
        ' Postal codes also stay strings, which keeps leading zeros such as "01234".
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Postal), _
                                                                  .Expression = Sub(cnt As Contact, val As String)
                                                                                    If Not String.IsNullOrWhiteSpace(val) Then
                                                                                        GetAddressOrNew(cnt).Postal = val
                                                                                    End If
                                                                                End Sub})
        ' City follows the same create-on-first-value pattern as the other address fields.
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.City), _
                                                                  .Expression = Sub(cnt As Contact, val As String)
                                                                                    If Not String.IsNullOrWhiteSpace(val) Then
                                                                                        GetAddressOrNew(cnt).City = val
                                                                                    End If
                                                                                End Sub})
        ' Region is optional; blank leaves whatever the shared address already holds.
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Region), _
                                                                  .Expression = Sub(cnt As Contact, val As String)
                                                                                    If Not String.IsNullOrWhiteSpace(val) Then
                                                                                        GetAddressOrNew(cnt).Region = val
                                                                                    End If
                                                                                End Sub})
        ' Country text is copied as is onto the address, matching the handling of Nationality and
        ' BirthCountry.
        clmList.Add(New CsvMatchingDataGridField(Of StringToCountry) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Country), _
                                                                           .Expression = Sub(cnt As Contact, val As String)
                                                                                             ' Whitespace-only country text is treated as
                                                                                             ' missing, like every other address cell.
                                                                                             If Not String.IsNullOrWhiteSpace(val) Then
                                                                                                 GetAddressOrNew(cnt).Country = val
                                                                                             End If
                                                                                         End Sub})                                                      ' ATTENTION: val is a STRING, here!
        ' Last address field; the order of fields here has no effect on which one creates the
        ' address, since creation happens on whichever non-blank cell is set first.
        clmList.Add(New CsvMatchingDataGridField(Of String) With {.DisplayName = EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.AdditionalInfo), _
                                                                  .Expression = Sub(cnt As Contact, val As String)
                                                                                    If Not String.IsNullOrWhiteSpace(val) Then
                                                                                        GetAddressOrNew(cnt).AdditionalInfo = val
                                                                                    End If
                                                                                End Sub})

        ' The grid receives the finished list; fields added to clmList after this line would still
        ' show up only if the grid keeps the reference.
        MatchingDataGrid1.Fields = clmList
    End Sub

#End Region

#Region " Fields "

    ''' <summary>
    ''' <para>Mapt die neuen email-Instanzen für einen Import. Der Key ist die Emailadresse selbst. Wird die erste Email importiert, ist die Email noch nicht in der Map vorhanden und es wird
    '''          eine neue Instanz der Email-Klasse erstellt und in die Map aufgenommen. Der Value wird, solange keine weiteren emails existieren, welche die einzigartige Emailadresse
    '''          nutzen, immer aus der Map gezogen. Wird dann so später bein einfügen des Contacts in die Datenbank eingefügt. </para>
    ''' <para>Dies ist notwendig, da nicht für jede nicht existente Instanz eine neue Email erstellt werden darf. Ansonsten werden die Daten unnötig redundant.</para>
    ''' </summary>
    Private NewEmailMap As New Dictionary(Of String, Email)

#End Region

#Region " Methods "

    Private Function GetEmailOrExisting(ByVal adr As String) As Email
        ' Prüfen, ob die Email, oder eine Email mit einer gleichen Adresse, schon erstellt wurde
        If NewEmailMap.ContainsKey(adr) Then
            ' Reuse path: a second row with the same address gets the already created object
            ' rather than a copy.
            Return NewEmailMap(adr)
        Else            ' Ansonsten erstellen und diese zu der Map adden
            ' Only the address text is filled in; every other Email property keeps its default.
            Dim em As New Email With {.Email = adr}
            ' Registered before returning so the next call with the same text finds it.
            NewEmailMap.Add(adr, em)

            Return em
        End If
    End Function

    ''' <summary>
    ''' Returns the contact's first address, creating an empty one when the Addresses collection is
    ''' empty.
    ''' </summary>
    Private Function GetAddressOrNew(ByVal cnt As Contact) As Address
        ' Es wird immer nur eine Adresse pro Kontakt importiert werden (mehr geht nicht, da sonst spalten mehrfach vorkommen können -> Wie zuordnen dann?)
        If Not cnt.Addresses.Any Then cnt.Addresses.Add(New Address())
        ' Index 0 is always valid here, because the line above guarantees at least one entry.
        Return cnt.Addresses(0)
    End Function

    ''' <summary>
    ''' Shows the file dialog and returns the chosen path, or Nothing when no file was chosen; as a
    ''' side effect it enables the insert and validate buttons on success.
    ''' </summary>
    Private Function BrowseCsvFile() As String
        ' Ermöglicht es dem Benutzer eine CsvDatei zu wählen
        Dim ofd As OpenFileDialog = New OpenFileDialog
        ' Dialog title comes from the localized resources, as do all user-facing texts in this
        ' form.
        ofd.Title = My.Resources.LanguageResource.ImportOpenCsvFileTitle
        ' Only a single file can be imported at a time.
        ofd.Multiselect = False
        ' Starting from an empty name lets a cancelled dialog be detected by an empty FileName
        ' afterwards.
        ofd.FileName = String.Empty
        ' The resource string is used as a format with " (CSV)|*.csv" inserted as its argument,
        ' which yields the description and the filter pattern in one value.
        ofd.Filter = String.Format(My.Resources.LanguageResource.ImportOpenCsvFileDescription, " (CSV)|*.csv")

        ' The DialogResult is not inspected; the decision below rests only on FileName.
        ofd.ShowDialog()
        ' In VB, comparing a string with Nothing treats Nothing as an empty string, so a cancelled
        ' dialog (empty name) takes the Else branch.
        If ofd.FileName.Trim <> Nothing Then
            ' Buttons are enabled as soon as a path exists, before settings are confirmed or
            ' parsing has run.
            TlbCsvInsert.Enabled = True
            TlbCsvValidateAll.Enabled = True
            Return ofd.FileName
        Else
            ' Nothing signals to OpenCsvFile that it should stop.
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Puts the toolbar back into the no-data state; called when parsing yields nothing usable or
    ''' the grid runs out of rows.
    ''' </summary>
    Private Sub ResetToolbar()
        ' Disables inserting, which would otherwise run ImportCheckedContacts with no usable data.
        TlbCsvInsert.Enabled = False
        ' Validation is disabled together with insert, so both follow the same data state.
        TlbCsvValidateAll.Enabled = False
    End Sub

    ''' <summary>
    ''' Full open sequence: clear log, choose file, choose parser settings, then parse on a worker
    ''' thread and bind the result to the grid when it finishes.
    ''' </summary>
    Private Sub OpenCsvFile()
        ' Log leeren
        LstResults.Items.Clear()

        ' Returns Nothing on cancel, which ends the method without touching the grid.
        Dim path As String = BrowseCsvFile()
        ' Same VB Nothing-versus-empty comparison as in BrowseCsvFile.
        If path <> Nothing Then
            ' Neue einstellungen abfragen
            Dim st As New FrmSettings
            ' Cancelling the settings dialog stops here, before the grid is cleared or any parsing
            ' starts.
            If st.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Die gewählte CSV Datei soll in einer neuen Datagrid mit allen spalten angezeigt werden
                Dim bwk As New System.ComponentModel.BackgroundWorker
                ' Parser is configured from the settings form before the worker starts, because
                ' ParseCsv runs on the worker thread.
                Dim cfp As New CsvFileParser
                ' Filled by DoWork and read by RunWorkerCompleted, which only runs after DoWork
                ' has returned, so the two closures never touch it at the same time.
                Dim dtTable As DataTable = Nothing

                ' Delimiter and encoding come straight from FrmSettings.
                cfp.Delimiter = st.Delimiter
                cfp.Encoding = st.Encoding
                ' Path from BrowseCsvFile, already known to be non-empty.
                cfp.Path = path

                ' Event handler
                bwk.WorkerReportsProgress = True
                ' The old table is removed before parsing, so a failed parse leaves an empty grid
                ' instead of stale data.
                MatchingDataGrid1.Clear()
                ' The parser raises malformed-line events on the worker thread; forwarding them
                ' through ReportProgress moves handling to the UI thread. The percentage 0 carries
                ' no meaning; the event args travel as UserState.
                AddHandler cfp.MalformedLineException, Sub(sender As Object, e As CsvParserMalformedLineEventArgs) bwk.ReportProgress(0, e)
                ' MalformedCsvEvent runs on the UI thread and may therefore write to LstResults.
                AddHandler bwk.ProgressChanged, AddressOf MalformedCsvEvent
                ' Parsing happens entirely inside DoWork; the result reaches the UI only through
                ' the captured dtTable.
                AddHandler bwk.DoWork, Sub() dtTable = cfp.ParseCsv()
                ' Completion runs on the UI thread, where binding the grid and showing message
                ' boxes are allowed.
                AddHandler bwk.RunWorkerCompleted, Sub()
                                                       ' Ends the marquee animation started before
                                                       ' RunWorkerAsync, whatever the outcome.
                                                       StaCsvProgress.Style = ProgressBarStyle.Blocks

                                                       ' A Nothing table is reported to the user as "no
                                                       ' rows found".
                                                       If dtTable Is Nothing Then
                                                           ResetToolbar()
                                                           MessageBox.Show(My.Resources.LanguageResource.ImportMessageNoRowsFound, My.Resources.LanguageResource.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                       Else
                                                           ' Column-count check against COLUMN_LIMIT; an
                                                           ' oversized table is never bound to the grid.
                                                           If dtTable.Columns.Count > COLUMN_LIMIT Then
                                                               ResetToolbar()
                                                               ' The message receives both the actual count and the
                                                               ' limit, for example 1200 and 1000.
                                                               MessageBox.Show(String.Format(My.Resources.LanguageResource.ImportMessageTooMuchColumns, dtTable.Columns.Count, COLUMN_LIMIT), My.Resources.LanguageResource.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                           Else
                                                               ' Binding here is the point where the user can start
                                                               ' coupling CSV columns to fields.
                                                               MatchingDataGrid1.DataSource = dtTable
                                                               MatchingDataGrid1.Update()

                                                               ' Image index 0 marks informational log entries;
                                                               ' index 1 marks errors.
                                                               LstResults.Items.Add(New ListViewItem(My.Resources.LanguageResource.ImportLoggingCsvReadingFinished, 0))
                                                           End If
                                                       End If
                                                   End Sub

                ' Marquee style indicates indefinite progress, since the parser reports no
                ' percentages.
                StaCsvProgress.Style = ProgressBarStyle.Marquee
                ' Logged before the worker starts, so it always precedes any malformed-line
                ' entries.
                LstResults.Items.Add(New ListViewItem(My.Resources.LanguageResource.ImportLoggingCsvReadingStarted, 0))
                ' The culture is passed as the worker argument, but the parse DoWork lambda takes
                ' no parameters and does not read it.
                bwk.RunWorkerAsync(CultureInfo.CurrentUICulture)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Logs one error line per malformed CSV line, with the line number taken from the forwarded
    ''' parser event args.
    ''' </summary>
    Private Sub MalformedCsvEvent(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)
        ' Bei dem Einlesen der CSV-Datei erkannte Fehler einer bestimmten Zeile ausgeben (im Log anführen)
        Dim lvi As New ListViewItem(String.Format(My.Resources.LanguageResource.ImportLoggingCsvLineMalformed, CType(e.UserState, CsvParserMalformedLineEventArgs).LineNumber), 1)
        ' Image index 1 marks the entry as an error, like invalid-cell entries.
        LstResults.Items.Add(lvi)
    End Sub

    ''' <summary>
    ''' Saves every contact produced by the grid on a worker thread while a modal progress dialog is
    ''' shown, then closes this form.
    ''' </summary>
    Sub ImportCheckedContacts() Handles TlbCsvInsert.Click
        ' Without at least one coupled column, no field setter would run, so the import stops with
        ' a warning.
        If MatchingDataGrid1.CoupledFieldsCount = 0 Then
            ' Warning only; the form stays open and the grid is left unchanged.
            MessageBox.Show(My.Resources.LanguageResource.ImportMessageNoColumnsCoupled, My.Resources.LanguageResource.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Vorhandene Entitäten aus dem Grid holen und diese in einer EinfügeTransaktion speichern (Background Worker)
            Dim bwk As New System.ComponentModel.BackgroundWorker
            ' Progress dialog is created on the UI thread and only updated from ProgressChanged,
            ' which also runs there.
            Dim simpleProgress As New FrmSimpleProgessBar()
            ' Title is set before the dialog is shown modally below.
            simpleProgress.Text = My.Resources.LanguageResource.ImportingCsvProgressTitle
            ' Required for the bwk.ReportProgress calls in DoWork.
            bwk.WorkerReportsProgress = True
            ' Conversion reads the grid and so runs on the UI thread before the worker starts; the
            ' worker only sees the resulting collection.
            Dim dtTable = MatchingDataGrid1.ConvertToContacts()

            ' Worker body: saves the contacts one after another and reports progress after each
            ' save.
            AddHandler bwk.DoWork, Sub(sender As Object, e As DoWorkEventArgs)
                                       ' The UI thread's culture arrives as the worker argument.
                                       Dim ci As CultureInfo = CType(e.Argument, CultureInfo)
                                       ' Setting it on the worker thread makes the resource lookup
                                       ' below return the same language as the UI.
                                       Thread.CurrentThread.CurrentUICulture = ci

                                       ' fullPc counts the saved contacts; the last one reports 100.
                                       Dim fullPc = 0

                                       ' One manager instance saves all contacts in turn.
                                       Dim cm As New BLL.Managers.ContactManager
                                       ' If the collection is empty, the loop body never runs and
                                       ' no division by Count takes place.
                                       For Each cnt In dtTable
                                           ' An exception here ends the loop; the remaining
                                           ' contacts are not attempted and RunWorkerCompleted
                                           ' receives the error.
                                           cm.Save(cnt)
                                           ' Incremented after the save, so the reported value
                                           ' counts finished saves.
                                           fullPc += 1

                                           ' Neuen Progress hier bestimmen und in den user state speichern
                                           bwk.ReportProgress(100 * fullPc \ dtTable.Count, String.Format(My.Resources.LanguageResource.ImportingCsvProgressDescription, cnt.FullName))
                                       Next
                                   End Sub

            ' Runs on the UI thread, so the progress dialog can be updated directly.
            AddHandler bwk.ProgressChanged, Sub(sender As Object, e As ProgressChangedEventArgs)
                                                ' Progress anpassen
                                                simpleProgress.Progress = e.ProgressPercentage
                                                ' UserState holds the formatted text from DoWork,
                                                ' which is always a String.
                                                simpleProgress.Description = CStr(e.UserState)
                                            End Sub

            ' This runs whether DoWork finished or threw; a save that threw shows its error. Both
            ' the progress dialog and the import form close in either case.
            AddHandler bwk.RunWorkerCompleted, Sub(sender As Object, e As RunWorkerCompletedEventArgs)
                                                   ' Closing the dialog ends the ShowDialog call below.
                                                   simpleProgress.Close()
                                                   ' e.Error carries any exception thrown in DoWork;
                                                   ' only its message is shown.
                                                   If e.Error IsNot Nothing Then MessageBox.Show(e.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                   ' The import form closes whether or not every
                                                   ' contact was saved.
                                                   Me.Close()
                                               End Sub

            ' The current UI culture is handed to DoWork, which applies it to the worker thread.
            bwk.RunWorkerAsync(CultureInfo.CurrentUICulture)
            ' Completion is delivered through the UI message loop, which this modal dialog runs,
            ' so Close above is processed while the dialog is open.
            simpleProgress.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Logs only invalid cells, storing the event args in Tag so ListView1_DoubleClick can jump
    ''' back to the cell.
    ''' </summary>
    Private Sub MatchingDataGrid1_CellValidateResults(ByVal sender As Object, ByVal e As Events.MatchingDataGridValidateResults) Handles MatchingDataGrid1.CellValidateResults
        ' Valid results add nothing to the log.
        If Not e.Valid Then
            Dim lsi As New ListViewItem()
            ' Message shows the offending value and the type it was expected to convert to.
            lsi.Text = String.Format(My.Resources.LanguageResource.ImportLoggingCellNotValid, e.Value, e.ExpectedType)
            ' Row and column are added as sub-items, in that order, for the list view's extra
            ' columns.
            lsi.SubItems.Add(CStr(e.rowIndex))
            lsi.SubItems.Add(CStr(e.columnIndex))
            ' Image index 1 marks the entry as an error.
            lsi.ImageIndex = 1
            ' The Tag holds the whole args object; double-click uses its rowIndex and columnIndex.
            lsi.Tag = e

            ' Entries accumulate until MatchingDataGrid1_StartValidation or OpenCsvFile clears the
            ' list.
            LstResults.Items.Add(lsi)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the toolbar in step with the grid when the user deletes rows.
    ''' </summary>
    Private Sub MatchingDataGrid1_RowDeleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles MatchingDataGrid1.RowDeleted
        ' Wenn keine Zeilen mehr vorhanden sind
        If MatchingDataGrid1.RowCount = 0 Then
            ' With zero rows, insert and validate are disabled as after a failed load.
            ResetToolbar()
        End If
    End Sub

    ''' <summary>
    ''' Each validation run starts from an empty log.
    ''' </summary>
    Private Sub MatchingDataGrid1_StartValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles MatchingDataGrid1.StartValidation
        ' This also removes earlier load messages and malformed-line entries.
        LstResults.Items.Clear()
        ' The Items.Add overload with text and image index creates the item directly; index 0
        ' marks it as informational.
        LstResults.Items.Add(My.Resources.LanguageResource.ImportLoggingStartValidation, 0)
    End Sub

    ''' <summary>
    ''' Jumps the grid to the cell of a selected invalid-cell log entry.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstResults.DoubleClick
        ' Nur, wenn beim Doppelklick genau ein element ausgewählt wurde, soll das data grid fokussiert (auf die entsprechende Zelle wechseln) werden
        If LstResults.SelectedItems.Count = 1 AndAlso TypeOf LstResults.SelectedItems(0).Tag Is Events.MatchingDataGridValidateResults Then
            ' Safe to cast after the TypeOf check above.
            Dim val As Events.MatchingDataGridValidateResults = CType(LstResults.SelectedItems(0).Tag, Events.MatchingDataGridValidateResults)

            ' Row and column come from the same event args that created the log entry.
            MatchingDataGrid1.EnsureVisible(val.rowIndex, val.columnIndex)
        End If
    End Sub

    ''' <summary>
    ''' Runs validation of every grid cell on demand from the toolbar.
    ''' </summary>
    Private Sub TlbCsvValidateAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbCsvValidateAll.Click
        ' Invalid cells it reports through CellValidateResults are logged by
        ' MatchingDataGrid1_CellValidateResults.
        MatchingDataGrid1.ValidateAllCells()
    End Sub

#End Region

End Class
End Namespace
