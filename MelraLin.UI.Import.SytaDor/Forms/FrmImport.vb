Imports System.ComponentModel

Imports System.IO

Imports MelraLin.Lib
Imports MelraLin.UI.Import.SytaDor.Classes
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Entities

Imports MelraLin.UI.Common.CountryInfo.Helpers

Namespace Forms
Public Class FrmImport
    ''' <summary>
    ''' Each value is sent boxed as the UserState of ReportProgress. ImportDataProgressChanged tells
    ''' the steps apart with Equals, so a step must be reported as ImportStates, not as a plain
    ''' Int32.
    ''' </summary>
    Private Enum ImportStates
        CopyingAddressbook = 0
        OpeningAddressbook = 1
        ImportingPictures = 2
        ImportingGroups = 3
        ImportingCompanies = 4
        ImportingContacts = 5

        DeleteTempAddressbook = 99
    End Enum

    ''' <summary>
    ''' Indices into ImgStates. They must match the key order set in the designer: 0 accept, 1
    ''' information, 2 exclamation.
    ''' </summary>
    Private Const IMG_FINISHED As Int32 = 0
    Private Const IMG_PENDING As Int32 = 1
    Private Const IMG_FAILED As Int32 = 2

    ''' <summary>
    ''' Only an addressbook whose DatabaseVersion equals this value is imported. Any other version
    ''' is opened, shown in LblStep2Version, marked failed and closed without importing.
    ''' </summary>
    Private Const SYTADOR_ADDRESSBOOK_VERSION As Int32 = 3
    Private AddressbookVersion As Int32

    ''' <summary>
    ''' A hidden RichTextBox, reused for every contact to turn the RTF comment into plain text.
    ''' </summary>
    Private RtfConverter As New RichTextBox

    Public Sub New()
        ' Dieser Aufruf ist erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        AddHandler BtnBrowseAddressbook.Click, AddressOf BrowseAddressbook

        ' Set our icons
        ImgStep1CopyAddressbook.Image = ImgStates.Images.Item(IMG_PENDING)
        ImgStep2OpenAddressbook.Image = ImgStates.Images.Item(IMG_PENDING)
        ImgStep99CloseAndDeleteAddressbook.Image = ImgStates.Images.Item(IMG_PENDING)

        ImgStep3ImportPictures.Image = ImgStates.Images.Item(IMG_PENDING)
        ImgStep4ImportGroups.Image = ImgStates.Images.Item(IMG_PENDING)
        ImgStep5ImportCompanies.Image = ImgStates.Images.Item(IMG_PENDING)
        ImgStep6ImportContacts.Image = ImgStates.Images.Item(IMG_PENDING)

        ' Set our default text for step 2, update it when the version is known
        LblStep2Version.Text = String.Empty
    End Sub


    Private _AddressbookPath As String
    Private Property AddressbookPath() As String
        Get
            Return _AddressbookPath
        End Get
        Set(value As String)
            _AddressbookPath = value
        End Set
    End Property

    ' We need a temporarly address string
    Private _AddressbookPathTemp As String = Path.GetTempFileName()
    ''' <summary>
    ''' GetTempFileName already creates an empty file when the form is built. CopyAddressbook
    ''' overwrites it with FileMode.Create, and DeleteTempAddressbook removes it.
    ''' </summary>
    Private Property AddressbookPathTemp() As String
        Get
            Return _AddressbookPathTemp
        End Get
        Set(value As String)
            _AddressbookPathTemp = value
        End Set
    End Property


    Private _GroupToTagMap As Dictionary(Of Int32, Tag)
    Private Property GroupToTagMap() As Dictionary(Of Int32, Tag)
        Get
            Return _GroupToTagMap
        End Get
        Set(value As Dictionary(Of Int32, Tag))
            _GroupToTagMap = value
        End Set
    End Property

    Private _PictureToPictureMap As Dictionary(Of Int32, Picture)
    Private Property PictureToPictureMap() As Dictionary(Of Int32, Picture)
        Get
            Return _PictureToPictureMap
        End Get
        Set(value As Dictionary(Of Int32, Picture))
            _PictureToPictureMap = value
        End Set
    End Property

    Private _CompanyToCompanyMap As Dictionary(Of Int32, Company)
    Private Property CompanyToCompanyMap() As Dictionary(Of Int32, Company)
        Get
            Return _CompanyToCompanyMap
        End Get
        Set(value As Dictionary(Of Int32, Company))
            _CompanyToCompanyMap = value
        End Set
    End Property

    ''' <summary>
    ''' The UI culture is handed over as the worker argument and applied in ImportDataBackGround.
    ''' </summary>
    Private Sub BtnImport_Click(sender As System.Object, e As System.EventArgs) Handles BtnImport.Click
        ' Disable button
        BtnImport.Enabled = False

        ' Do the import in seperated thread
        BgwImporter.RunWorkerAsync(System.Globalization.CultureInfo.CurrentUICulture)
    End Sub

    Private Sub BrowseAddressbook()
        ' Create dialog instance
        Dim Dialog As New OpenFileDialog With { _
            .Title = My.Resources.LanguageRecourse.ImportOpenAddressbookTitle, _
            .Multiselect = False, _
            .FileName = String.Empty, _
            .Filter = String.Format(My.Resources.LanguageRecourse.ImportOpenAddressbookDescription, " (GEX,GEXS)|*.gex;*.gexs") _
        }

        ' Open Dialog
        Dialog.ShowDialog()

        ' Set new values
        If Dialog.FileName.Trim() <> Nothing Then
            ' A cancelled dialog leaves FileName empty. In VB an empty string equals Nothing, so
            ' the previous path and the button state stay as they were.
            TxtAddressbookPath.Text() = Dialog.FileName
            AddressbookPath = Dialog.FileName.Trim()

            ' Button available
            BtnImport.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Raised on the UI thread. Steps report their ImportStates value, and failed records report an
    ''' ImportEntityException, which goes to the log list.
    ''' </summary>
    Private Sub ImportDataProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles BgwImporter.ProgressChanged
        ' Is the current user state the addressbook copy state?
        If e.UserState.Equals(ImportStates.CopyingAddressbook) Then
            ' Update our progress bar
            PrbStep1CopyAddressbook.Value = e.ProgressPercentage

            ' Do we finished this step
            If e.ProgressPercentage = 100 Then
                PrbStep1CopyAddressbook.Value = 100
                ImgStep1CopyAddressbook.Image = ImgStates.Images.Item(IMG_FINISHED)
            End If
            ' Is the current user state the addressbook open state?
        ElseIf e.UserState.Equals(ImportStates.OpeningAddressbook) Then
            ' Do we finished this step
            If e.ProgressPercentage = 100 Then
                ' Update our text for step 2, it contains the addressbook version
                LblStep2Version.Text = String.Format(My.Resources.LanguageRecourse.ImportAddressbookVersion, AddressbookVersion)
                ' Check the version, currently we only support MelraLin 5
                If AddressbookVersion = SYTADOR_ADDRESSBOOK_VERSION Then
                    ImgStep2OpenAddressbook.Image = ImgStates.Images.Item(IMG_FINISHED)
                Else
                    ImgStep2OpenAddressbook.Image = ImgStates.Images.Item(IMG_FAILED)
                End If
            End If
            ' Is the current user state the delete temporary addressbook state?
        ElseIf e.UserState.Equals(ImportStates.DeleteTempAddressbook) Then
            ' Do we finished this step
            If e.ProgressPercentage = 100 Then
                PrbStep99CloseAndDeleteAddressbook.Value = 100
                ImgStep99CloseAndDeleteAddressbook.Image = ImgStates.Images.Item(IMG_FINISHED)
            End If
            ' Is the current user state the import pictures state?
        ElseIf e.UserState.Equals(ImportStates.ImportingPictures) Then
            ' Update our progress bar
            PrbStep3ImportPictures.Value = e.ProgressPercentage
            ' Do we finished this step
            If e.ProgressPercentage = 100 Then
                PrbStep3ImportPictures.Value = 100
                ImgStep3ImportPictures.Image = ImgStates.Images.Item(IMG_FINISHED)
            End If
        ElseIf e.UserState.Equals(ImportStates.ImportingGroups) Then
            ' Update our progress bar
            PrbStep4ImportGroups.Value = e.ProgressPercentage
            ' Do we finished this step
            If e.ProgressPercentage = 100 Then
                PrbStep4ImportGroups.Value = 100
                ImgStep4ImportGroups.Image = ImgStates.Images.Item(IMG_FINISHED)
            End If
        ElseIf e.UserState.Equals(ImportStates.ImportingCompanies) Then
            ' Update our progress bar
            PrbStep5ImportCompanies.Value = e.ProgressPercentage
            ' Do we finished this step
            If e.ProgressPercentage = 100 Then
                PrbStep5ImportCompanies.Value = 100
                ImgStep5ImportCompanies.Image = ImgStates.Images.Item(IMG_FINISHED)
            End If
        ElseIf e.UserState.Equals(ImportStates.ImportingContacts) Then
            ' Update our progress bar
            PrbStep6ImportContacts.Value = e.ProgressPercentage
            ' Do we finished this step
            If e.ProgressPercentage = 100 Then
                PrbStep6ImportContacts.Value = 100
                ImgStep6ImportContacts.Image = ImgStates.Images.Item(IMG_FINISHED)
            End If
        ElseIf TypeOf e.UserState Is ImportEntityException Then
            ' Log the entity
            Dim Exception As ImportEntityException = CType(e.UserState, ImportEntityException)
            ' The exception is kept in Tag, and the name of the failed record or step is shown as
            ' text.
            Dim Entry As New ListViewItem With { _
                .Tag = Exception.Exception, _
                .Text = Exception.Name _
            }
            LstLog.Items.Add(Entry)
        End If
    End Sub

    Private Sub ImportData()
        ' Disable stop and start button
        BtnCancel.Enabled = False
        BtnImport.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. The culture passed from BtnImport_Click is set first, because a
    ''' worker thread under .NET 4.0 does not take the UI thread's culture, and the resource texts
    ''' used in log entries would come out in another language. The steps run strictly in order:
    ''' copy, open, import, then delete. Once CancellationPending is set it never clears, so every
    ''' later import step is skipped and marked failed.
    ''' </summary>
    Private Sub ImportDataBackGround(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BgwImporter.DoWork
        ' Set because http://stackoverflow.com/a/3613123
        System.Threading.Thread.CurrentThread.CurrentUICulture = DirectCast(e.Argument, System.Globalization.CultureInfo)

        ' Copy the temporary addressbook
        If Not BgwImporter.CancellationPending Then
            CopyAddressbook(sender, e)
        Else
            Invoke(Sub() ImgStep1CopyAddressbook.Image = ImgStates.Images.Item(IMG_FAILED))
        End If

        ' Open the temporary addressbook
        If Not BgwImporter.CancellationPending Then
            OpenAddressbook(sender, e)
        Else
            Invoke(Sub() ImgStep2OpenAddressbook.Image = ImgStates.Images.Item(IMG_FAILED))
        End If

        ' Import data
        If AddressbookVersion = SYTADOR_ADDRESSBOOK_VERSION Then
            ' Read pictures
            If Not BgwImporter.CancellationPending Then
                ' Pictures, groups and companies must be read before contacts. ReadCompanies looks
                ' up GroupToTagMap, and ReadContacts looks up all three maps by id. If an earlier
                ' step was skipped by cancellation, the later ones are skipped too, so an unfilled
                ' map is never read.
                ReadPictures()
            Else
                Invoke(Sub() ImgStep3ImportPictures.Image = ImgStates.Images.Item(IMG_FAILED))
            End If

            ' Read groups
            If Not BgwImporter.CancellationPending Then
                ReadGroups()
            Else
                Invoke(Sub() ImgStep4ImportGroups.Image = ImgStates.Images.Item(IMG_FAILED))
            End If

            ' Read companies
            If Not BgwImporter.CancellationPending Then
                ReadCompanies()
            Else
                Invoke(Sub() ImgStep5ImportCompanies.Image = ImgStates.Images.Item(IMG_FAILED))
            End If

            ' Read contacts
            If Not BgwImporter.CancellationPending Then
                ReadContacts()
            Else
                Invoke(Sub() ImgStep6ImportContacts.Image = ImgStates.Images.Item(IMG_FAILED))
            End If
        End If

        ' Close and delete temporary addressbook
        DeleteTempAddressbook()

        ' Send close to background worker
        If BgwImporter.CancellationPending Then
            ' Setting e.Cancel makes RunWorkerCompleted report Cancelled. A copy or open failure
            ' also calls CancelAsync, so after such a failure the user sees the cancelled message,
            ' not the complete one.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' After a run the cancel button becomes a close button, and Import stays disabled.
    ''' </summary>
    Private Sub ImportDataFinshed(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgwImporter.RunWorkerCompleted
        ' Canceled?
        If e.Cancelled Then
            MessageBox.Show(My.Resources.LanguageRecourse.ImportCancelledMessage, My.Resources.LanguageRecourse.MessageboxInformation, MessageBoxButtons.OK, MessageBoxIcon.Information)

        ElseIf e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, My.Resources.LanguageRecourse.MessageboxError, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Else
            MessageBox.Show(My.Resources.LanguageRecourse.ImportCompleteMessage, My.Resources.LanguageRecourse.MessageboxInformation, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Change cancel button state
        BtnCancel.Text = My.Resources.LanguageRecourse.CancelButtonClose

        ' Disable import button
        BtnImport.Enabled = False
    End Sub

    Private Sub OpenAddressbook(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            ' Tell user if the addressbook is being readed
            BgwImporter.ReportProgress(1, ImportStates.OpeningAddressbook)

            ' Let's open the temporary addressbook; the version is checked below, so any version opens
            MelraLin.Lib.Database.Connection.OpenDatabaseForMaintenance(AddressbookPathTemp)

            ' Read the version number
            AddressbookVersion = MelraLin.Lib.Database.Properties.DatabaseVersion

            ' Tell user if the addressbook is finished import
            BgwImporter.ReportProgress(100, ImportStates.OpeningAddressbook)
        Catch ex As Exception
            ' Report it
            BgwImporter.ReportProgress(0, New ImportEntityException(My.Resources.LanguageRecourse.ImportOpenAddressbookFailed, ex))
            ' Turning the failure into a cancel skips all import steps. AddressbookVersion also
            ' keeps its default 0, so the version check skips them as well.
            BgwImporter.CancelAsync()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected file byte by byte into AddressbookPathTemp, so the addressbook is opened
    ''' from the copy and not from the selected file.
    ''' </summary>
    Private Sub CopyAddressbook(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            ' Get the file information of the addressbook
            Dim FileInfo As New FileInfo(AddressbookPath)

            ' Create the temp file of the addressbook
            Dim StreamReader As New FileStream(AddressbookPath, FileMode.Open)
            Dim StreamWriter As New FileStream(AddressbookPathTemp, FileMode.Create)

            ' Perform copy
            Dim ByteLength As Int32 = 1000
            For Counter As Int64 = 0 To StreamReader.Length - 1
                StreamWriter.WriteByte(StreamReader.ReadByte())

                ' Tell user if the addressbook is being copyed
                If Counter Mod ByteLength = 0 Then
                    ' Sent once every 1000 bytes. The percentage is Counter * 100 / (Length - 1).
                    ' For example, with Length 5001 and Counter 1000, that is 100000 / 5000 = 20.
                    ' An empty file never enters the loop.
                    BgwImporter.ReportProgress((Counter * 100) / (StreamReader.Length - 1), ImportStates.CopyingAddressbook)
                End If
            Next

            ' Close Streams
            StreamReader.Close()
            StreamWriter.Close()
        Catch ex As Exception
            ' Report it
            BgwImporter.ReportProgress(0, New ImportEntityException(My.Resources.LanguageRecourse.ImportCopyAddressbookFailed, ex))
            ' Same as an open failure: the remaining steps are skipped and the run ends as
            ' cancelled.
            BgwImporter.CancelAsync()
        End Try

        ' Tell user if the addressbook is finished copy
        BgwImporter.ReportProgress(100, ImportStates.CopyingAddressbook)
    End Sub

    ''' <summary>
    ''' Fills PictureToPictureMap with old picture id to new entity for ReadContacts. An empty
    ''' addressbook reports 100 and returns, with the map left empty.
    ''' </summary>
    Private Sub ReadPictures()
        ' Create a PictureToPictureMap
        PictureToPictureMap = New Dictionary(Of Int32, Picture)

        Dim Pictures As MelraLin.Lib.Pictures.PictureCollection = MelraLin.Lib.Pictures.PictureSelections.selectAll()
        Dim Manager As New PictureManager

        If Pictures.Count() = 0 Then
            BgwImporter.ReportProgress(100, ImportStates.ImportingPictures)
            Return
        End If

        ' Create a one picture percentage value
        Dim PercentageOnePerson As Int32 = 100 \ Pictures.Count()
        ' Whole-number step from 100 \ Count. With 3 pictures the step is 33, giving 33, 66 and
        ' 99, and the final report sets 100. With more than 100 pictures the step is 0, so the bar
        ' stays at 0 until that final 100. The Count = 0 check above keeps 100 \ 0 from throwing
        ' DivideByZeroException.
        Dim Itterator As Int32 = 1

        ' Loop all addressbook pictures
        For Each Picture As MelraLin.Lib.Pictures.Picture In Pictures
            ' Create a entity
            Dim Entity As New Domain.Entities.Picture()
            Entity.FileName = Picture.Filename
            Entity.Picture = Picture.Picture
            Entity.Name = Picture.Name

            ' Save it
            Try
                ' A failed Save is logged and the loop goes on. The map entry below is added
                ' either way, so later steps always find this id.
                Manager.Save(Entity)
            Catch ex As Exception
                Dim importEntityException As New MelraLin.UI.Import.SytaDor.Classes.ImportEntityException(Entity.ToString(), ex)
                BgwImporter.ReportProgress(0, importEntityException)
            End Try

            ' Store the picture to the map
            PictureToPictureMap.Add(Picture.getId, Entity)

            ' Tell user
            BgwImporter.ReportProgress(PercentageOnePerson * Itterator, ImportStates.ImportingPictures)

            Itterator += 1

            ' Break if the import was cancelled
            If BgwImporter.CancellationPending Then
                Return
            End If
        Next

        ' Tell user if the addressbook is finished import
        BgwImporter.ReportProgress(100, ImportStates.ImportingPictures)
    End Sub

    Private Sub ReadGroups()
        ' Create a GroupToTagMap
        GroupToTagMap = New Dictionary(Of Int32, Tag)

        Dim Groups As MelraLin.Lib.Groups.GroupCollection = MelraLin.Lib.Groups.GroupSelections.selectAll()
        Dim TagManager As New TagManager
        Dim GroupManager As New GroupManager

        If Groups.Count() = 0 Then
            BgwImporter.ReportProgress(100, ImportStates.ImportingGroups)
            Return
        End If

        ' Create a one group percentage value
        Dim PercentageOnePerson As Int32 = 100 \ Groups.Count()
        Dim Itterator As Int32 = 1

        ' Loop all addressbook groups
        For Each Group As MelraLin.Lib.Groups.Group In Groups
            ' Create a entity
            Dim Entity As New Domain.Entities.Tag
            Entity.Name = Group.Name

            ' Save it
            Try
                TagManager.Save(Entity)
            Catch ex As Exception
                Dim importEntityException As New MelraLin.UI.Import.SytaDor.Classes.ImportEntityException(Entity.ToString(), ex)
                BgwImporter.ReportProgress(0, importEntityException)
            End Try

            ' Store the group to the map
            GroupToTagMap.Add(Group.getId(), Entity)

            ' Tell user
            BgwImporter.ReportProgress(PercentageOnePerson * Itterator, ImportStates.ImportingGroups)

            Itterator += 1

            ' Break if the import was cancelled
            If BgwImporter.CancellationPending Then
                Return
            End If
        Next

        ' Tell user if the addressbook is finished import
        BgwImporter.ReportProgress(100, ImportStates.ImportingGroups)
    End Sub

    ''' <summary>
    ''' Fills CompanyToCompanyMap for ReadContacts and needs GroupToTagMap from ReadGroups. An email
    ''' is added only when it is not blank, and an address only when its Street is not Nothing.
    ''' </summary>
    Private Sub ReadCompanies()
        ' Create a CompanyToCompanyMap
        CompanyToCompanyMap = New Dictionary(Of Int32, Company)

        Dim Companies As MelraLin.Lib.Companies.CompanyCollection = MelraLin.Lib.Companies.CompanySelections.selectAll()
        Dim CompanyManager As New CompanyManager

        If Companies.Count() = 0 Then
            BgwImporter.ReportProgress(100, ImportStates.ImportingCompanies)
            Return
        End If

        ' Create a one company percentage value
        Dim PercentageOnePerson As Decimal = 100 / Companies.Count()
        ' Decimal division keeps the fraction. With 3 companies the step is 33.33…, and the
        ' reports round to 33, 67 and 100 when converted to the Int32 percentage.
        Dim Itterator As Int32 = 1

        ' Loop all addressbook companies
        For Each Company As MelraLin.Lib.Companies.Company In Companies

            ' Create a entity
            Dim Entity As New Domain.Entities.Company
            Entity.Name = Company.Name
            Entity.Branche = Company.Branche
            Entity.Description = Company.Discription
            Entity.Fax = Company.Fax
            Entity.IsFavorite = Company.IsFavorite
            Entity.Phone = Company.Telephone

            If Not String.IsNullOrWhiteSpace(Company.Email) Then
                Entity.Emails.Add(New Domain.Entities.Email() With {
                        .Email = Company.Email
                })
            End If

            For Each Group As MelraLin.Lib.Groups.Group In Company.getGroups()
                ' Every group of a company must have been read in ReadGroups. A miss throws
                ' KeyNotFoundException outside the Try, which ends the whole worker run.
                Entity.Tags.Add(GroupToTagMap(Group.getId()))
            Next

            ' Convert the address
            If Not Company.Address Is Nothing Then
                ' An address without a Street is dropped entirely, even if other fields are set.
                If Not Company.Address.Street Is Nothing Then
                    Entity.Addresses.Add(New Domain.Entities.Address() With {
                        .Number = Company.Address.Number,
                        .Street = Company.Address.Street,
                        .Postal = Company.Address.Postal,
                        .City = Company.Address.City,
                        .Region = Company.Address.Region,
                        .Country = CountryHelper.GetCodeByCountry(Company.Address.Country),
                        .PostOffice = Company.Address.PostOffice
                    })

                End If
            End If

            ' Save it
            Try
                CompanyManager.Save(Entity)
            Catch ex As Exception
                Dim importEntityException As New MelraLin.UI.Import.SytaDor.Classes.ImportEntityException(Entity.ToString(), ex)
                BgwImporter.ReportProgress(0, importEntityException)
            End Try

            ' Store the company to the map
            CompanyToCompanyMap.Add(Company.getId(), Entity)

            ' Tell user
            BgwImporter.ReportProgress(PercentageOnePerson * Itterator, ImportStates.ImportingCompanies)

            Itterator += 1

            ' Break if the import was cancelled
            If BgwImporter.CancellationPending Then
                Return
            End If
        Next

        ' Tell user if the addressbook is finished import
        BgwImporter.ReportProgress(100, ImportStates.ImportingCompanies)
    End Sub

    ''' <summary>
    ''' Builds each contact from the old record. Groups, picture and work companies are resolved
    ''' through the maps filled by the earlier steps.
    ''' </summary>
    Private Sub ReadContacts()
        Dim tagCollection As IEnumerable(Of Domain.Entities.Tag) = New TagManager().GetTags()

        Dim Contacts As MelraLin.Lib.Contacts.ContactCollection = MelraLin.Lib.Contacts.ContactSelections.selectAll()
        Dim manager As New ContactManager

        If Contacts.Count() = 0 Then
            BgwImporter.ReportProgress(100, ImportStates.ImportingContacts)
            Return
        End If

        ' Create a one person percentage value
        Dim PercentageOnePerson As Decimal = 100 / Contacts.Count()
        ' Decimal, like the step, so the product is not cut to a whole number before the
        ' conversion in ReportProgress.
        Dim Itterator As Decimal = 1

        ' Loop all addressbook contacts
        For Each Contact As MelraLin.Lib.Contacts.Contact In Contacts

            ' Create a entity
            Dim Entity As New Domain.Entities.Contact
            Entity.Firstname = Contact.Firstname
            Entity.Middlename = Contact.Middlename
            Entity.Lastname = Contact.Lastname
            Entity.Initials = Contact.InitialsManual
            Entity.Title = Contact.Title
            Entity.BirthDate = Contact.Birddate
            Entity.Nationality = CountryHelper.GetCodeByCountry(Contact.Nationality)

            Select Case Contact.Sex
                Case MelraLin.Lib.Contacts.Contact.Sexes.Male
                    Entity.Gender = Domain.Enums.Gender.Male

                Case MelraLin.Lib.Contacts.Contact.Sexes.Female
                    Entity.Gender = Domain.Enums.Gender.Female

                Case Else
                    Entity.Gender = Domain.Enums.Gender.NA
            End Select

            Entity.BirthPlace = Contact.Birdplace
            Entity.BirthCountry = CountryHelper.GetCodeByCountry(Contact.Birdcountry)
            Entity.Phone = Contact.Telephone(MelraLin.Lib.Contacts.Contact.Telephones.Home)
            Entity.Mobile = Contact.Telephone(MelraLin.Lib.Contacts.Contact.Telephones.Mobile)
            Entity.Fax = Contact.Fax
            Entity.Website = Contact.Website
            Entity.IsFavorite = Contact.IsFavorite

            ' Convert comment (a contact without one keeps none: an empty Rtf is refused)
            If Not String.IsNullOrEmpty(Contact.Comments) Then
                RtfConverter.Rtf = Contact.Comments
                ' Assigning Rtf and reading Text strips the formatting, so only the plain comment is
                ' stored.
                Entity.Comment = RtfConverter.Text
            End If

            ' Convert groups to tags
            For Each Group As MelraLin.Lib.Groups.Group In Contact.getGroups()
                ' Same rule as for companies: each group id must already be in GroupToTagMap.
                Entity.Tags.Add(GroupToTagMap(Group.getId()))
            Next

            ' Set picture
            If Not Contact.PictureId = Nothing Then
                ' A PictureId equal to Nothing, the default of its type, means no picture. Any
                ' other id must be a key of PictureToPictureMap.
                Entity.Picture = PictureToPictureMap(Contact.PictureId())
            End If

            ' Convert companies
            For Each MelraLin4Company As MelraLin.Lib.Companies.Company In Contact.WorkCompanies()
                ' Get the company from memory
                Dim MelraLin5Company As Company = CompanyToCompanyMap(MelraLin4Company.getId)

                Dim job As New Domain.Entities.Job
                job.Company = MelraLin5Company
                job.Department = MelraLin4Company.BindingDepartment
                job.Title = MelraLin4Company.BindingOccupation
                job.Phone = MelraLin4Company.BindingPhone

                ' A job always gets a title. A blank occupation falls back to the resource
                ' default.
                If String.IsNullOrWhiteSpace(job.Title) Then
                    job.Title = My.Resources.LanguageRecourse.ImportJobDefaultTitle
                End If

                ' Only IsNullOrEmpty is checked here, so a whitespace-only email still becomes a
                ' job email.
                If Not String.IsNullOrEmpty(MelraLin4Company.BindingEmail) Then
                    job.Email = New Domain.Entities.Email() With {
                       .Email = MelraLin4Company.BindingEmail
                    }
                End If

                Entity.Jobs.Add(job)
            Next

            ' Set default email
            If Not String.IsNullOrWhiteSpace(Contact.Email) Then
                Entity.Emails.Add(New Domain.Entities.Email() With {
                        .Email = Contact.Email
                })
            End If

            ' Convert addres
            If Not Contact.Address Is Nothing Then
                If Not Contact.Address.Street Is Nothing Then
                    Entity.Addresses.Add(New Domain.Entities.Address() With {
                        .Number = Contact.Address.Number,
                        .Street = Contact.Address.Street,
                        .Postal = Contact.Address.Postal,
                        .City = Contact.Address.City,
                        .Region = Contact.Address.Region,
                        .Country = CountryHelper.GetCodeByCountry(Contact.Address.Country),
                        .PostOffice = Contact.Address.PostOffice
                    })

                End If
            End If

            ' Save it
            Try
                manager.Save(Entity)
            Catch ex As Exception
                Dim importEntityException As New MelraLin.UI.Import.SytaDor.Classes.ImportEntityException(Entity.ToString(), ex)
                BgwImporter.ReportProgress(0, importEntityException)
            End Try

            ' Tell user
            BgwImporter.ReportProgress(PercentageOnePerson * Itterator, ImportStates.ImportingContacts)

            Itterator += 1

            ' Break if the import was cancelled
            If BgwImporter.CancellationPending Then
                Return
            End If
        Next

        ' Tell user if the addressbook is finished import
        BgwImporter.ReportProgress(100, ImportStates.ImportingContacts)
    End Sub

    ''' <summary>
    ''' Runs after every path through ImportDataBackGround, including cancellation and version
    ''' mismatch. The database is closed first, so the connection no longer uses the temporary file
    ''' when it is deleted.
    ''' </summary>
    Private Sub DeleteTempAddressbook()
        ' Tell user if the addressbook is being closed
        BgwImporter.ReportProgress(1, ImportStates.DeleteTempAddressbook)

        ' Close it
        MelraLin.Lib.Database.Connection.CloseDatabase(True)

        ' Remove the temporary file
        File.Delete(AddressbookPathTemp)

        ' Tell user if the addressbook is finished import
        BgwImporter.ReportProgress(100, ImportStates.DeleteTempAddressbook)
    End Sub

    ''' <summary>
    ''' While the worker runs this button asks to cancel. Otherwise it closes the form.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' Does it running?
        If BgwImporter.IsBusy Then
            If MessageBox.Show(My.Resources.LanguageRecourse.ImportCancelConfirmation, My.Resources.LanguageRecourse.MessageboxWarning, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                ' Cancel, user pressed yes
                BgwImporter.CancelAsync()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' e.Cancel is reset to False afterwards, so the form closes whatever the user answered.
    ''' Cancellation of the worker is only requested when the answer is Yes.
    ''' </summary>
    Private Sub FrmImport_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Is the thread is busy? 
        If BgwImporter.IsBusy Then
            ' Handle it as cancel
            BtnCancel_Click(sender, e)
        End If

        ' Dispose
        e.Cancel = False
    End Sub
End Class
End Namespace
