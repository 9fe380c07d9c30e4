' Writes each contact or company to its own plain-text file in the folder held by Path, and raises
' ProgressChanged before each record. Each Export overload builds one StringBuilder per record by
' calling the private Add methods in a fixed order: a separator, the header, another separator,
' the record body, and then the optional sections chosen by the options object. The finished text
' is handed to SaveAsTextFile. Path and Padding are shared by every record, and Path must be set
' before Export is called. A failure while building or saving ends the export at that record, and
' files written before it stay on disk.
Imports System.Text
Imports System.IO
Imports MelraLin.Domain.Entities
Imports System.Linq
Imports MelraLin.Domain
Imports MelraLin.UI.Common.Helpers

Public Class PlainTextGenerator

    ''' <summary>
    ''' ProgressPercentage is the share of records already saved, and UserState is the text "record
    ''' (saved / total)". Because the event is raised before a record is built, the first event
    ''' always reports 0 saved.
    ''' </summary>
    Public Event ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)

    Public Sub New()

    End Sub


    Private _Path As String
    ''' <summary>
    ''' Folder that receives the files. Each file name is the record's ToString text with ".txt"
    ''' added.
    ''' </summary>
    Public Property Path() As String
        Get
            Return _Path
        End Get
        Set(ByVal value As String)
            _Path = value
        End Set
    End Property

    Private _Padding As Int32
    ''' <summary>
    ''' Width that every label is padded to in FormatLine. With the default of 0 no padding is
    ''' added. A label longer than this width is not cut, so its colon moves right. A negative value
    ''' makes PadRight throw, which ends the export.
    ''' </summary>
    Public Property Padding() As Int32
        Get
            Return _Padding
        End Get
        Set(ByVal value As Int32)
            _Padding = value
        End Set
    End Property

#Region "Export"

    ''' <summary>
    ''' Each ents.Count call walks the sequence unless ents is a collection. Count is called once
    ''' per record for the progress text, so a lazily built sequence is enumerated again for every
    ''' record.
    ''' </summary>
    Public Overloads Sub Export(ByVal ents As IEnumerable(Of Contact), ByVal o As Options.ContactOptions)
        ' For 3 records the step is 33.3, so progress reads 0, 33, 67 and this class never
        ' reports 100. An empty sequence gives Infinity, but the loop never reads it.
        Dim progressStep As Double = 100 / ents.Count

        ' Starts at 0 and rises only after a record's file is saved, so it counts finished
        ' records.
        Dim counter As Int32

        For Each ent In ents

            'Create new Contact file
            Dim sb As New StringBuilder

            'fire progress event
            RaiseEvent ProgressChanged(Me, New System.ComponentModel.ProgressChangedEventArgs(CInt(progressStep * counter), String.Format("{0} ({1} / {2})", ent.ToString, counter, ents.Count)))

            'create data
            Try
                ' If building throws, the export ends, naming the record, and its partial text is
                ' not saved.
                AddSeperatorLine(sb, 1)

                'add header
                AddHeader(sb)

                AddSeperatorLine(sb, 1)

                ' The body comes first, and the options decide which sections follow it: comment,
                ' all emails, all addresses, then all jobs, always in that order.
                AddContact(sb, ent)


                If o.IncludeComment Then
                    ' The label comes from EntityHelper, which reads it from the property named in
                    ' the lambda. A Nothing comment prints as an empty value after the colon.
                    sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Comment), ent.Comment, Me.Padding))
                End If

                If o.IncludeAllEmails Then
                    AddSeperatorLine(sb, 1)

                    sb.AppendLine(My.Resources.LanguageRecourse.AllEmails)
                    sb.AppendLine()

                    ' AddEmail ends each email with a line break, so emails sit on consecutive
                    ' lines with no blank line between them.
                    For Each e In ent.Emails
                        AddEmail(sb, e)
                    Next
                End If

                If o.IncludeAllAddresses Then
                    AddSeperatorLine(sb, 1)

                    sb.AppendLine(My.Resources.LanguageRecourse.AllAddresses)
                    sb.AppendLine()

                    ' Each address block is followed by one blank line so that addresses stay
                    ' apart. AddAddress itself does not add that line.
                    For Each add In ent.Addresses
                        AddAddress(sb, add)
                        sb.AppendLine()
                    Next
                End If

                If o.IncludeAllJobs Then
                    AddSeperatorLine(sb, 1)

                    sb.AppendLine(My.Resources.LanguageRecourse.AllJobs)
                    sb.AppendLine()

                    ' Each job gets two blank lines after it, because a job block holds its own
                    ' company block and would otherwise run into the next job.
                    For Each j In ent.Jobs
                        AddJob(sb, j)
                        sb.AppendLine()
                        sb.AppendLine()
                    Next
                End If

            Catch ex As Exception
                ' The original exception is kept as InnerException, and the new message starts
                ' with the record text so the user can see which record failed.
                Throw New Exception(String.Format("{0}: {1}", ent.ToString, ex.Message), ex)
            End Try

            'write StringBuilder to HD
            Try
                ' The file name comes from ToString, so two records with equal text write to the
                ' same file and the later one replaces the earlier. A name the file system rejects
                ' makes the write throw, which ends the export, naming the record.
                SaveAsTextFile(sb, ent.ToString & ".txt")
            Catch ex As Exception
                ' Any failure during the save, not only a file-system error, is rethrown as an
                ' IOException that names the record.
                Throw New IOException(String.Format("{0}: {1}", ent.ToString, ex.Message), ex)
            End Try

            'increment counter
            counter += 1
        Next

    End Sub

    ''' <summary>
    ''' Follows the same flow as the contact overload, but the company options offer only the
    ''' comment and all-emails sections. Addresses and jobs are never listed here.
    ''' </summary>
    Public Overloads Sub Export(ByVal ents As IEnumerable(Of Company), ByVal o As Options.CompanyOptions)
        ' Same step as the contact overload.
        Dim progressStep As Double = 100 / ents.Count

        Dim counter As Int32

        For Each ent In ents

            'Create new Company file
            Dim sb As New StringBuilder

            'fire progress event
            RaiseEvent ProgressChanged(Me, New System.ComponentModel.ProgressChangedEventArgs(CInt(progressStep * counter), String.Format("{0} ({1} / {2})", ent.ToString, counter, ents.Count)))

            'create data
            Try
                AddSeperatorLine(sb, 1)

                'add header
                AddHeader(sb)

                AddSeperatorLine(sb, 1)

                AddCompany(sb, ent)


                If o.IncludeComment Then
                    sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Company, String)(Function(x) x.Comment), ent.Comment, Me.Padding))
                End If

                If o.IncludeAllEmails Then
                    AddSeperatorLine(sb, 1)

                    sb.AppendLine(My.Resources.LanguageRecourse.AllEmails)
                    sb.AppendLine()

                    For Each e In ent.Emails
                        AddEmail(sb, e)
                    Next
                End If

            Catch ex As Exception
                Throw New Exception(String.Format("{0}: {1}", ent.ToString, ex.Message), ex)
            End Try

            'write StringBuilder to HD
            Try
                SaveAsTextFile(sb, ent.ToString & ".txt")
            Catch ex As Exception
                Throw New IOException(String.Format("{0}: {1}", ent.ToString, ex.Message), ex)
            End Try

            'increment counter
            counter += 1
        Next

    End Sub


    ''' <summary>
    ''' The StreamWriter uses UTF-8 by default. The text is written in one call and the file is then
    ''' closed.
    ''' </summary>
    Private Sub SaveAsTextFile(ByVal sb As StringBuilder, ByVal fileName As String)
        ' False means overwrite, not append. If Path is Nothing, Combine throws and the export
        ' ends with that error.
        Dim w As New StreamWriter(System.IO.Path.Combine(Me.Path, fileName), False)
        w.Write(sb.ToString)
        w.Close()
    End Sub

    ''' <summary>
    ''' The header text is fixed and is not taken from the language resources, unlike the section
    ''' titles.
    ''' </summary>
    Private Sub AddHeader(ByVal sb As StringBuilder)
        sb.AppendLine("#Adressen Programma Pro                                #")
        sb.AppendLine("#Export                                                #")
    End Sub

    ''' <summary>
    ''' Appends count lines of '#'. When count is 0 or less the loop does not run and nothing is
    ''' added.
    ''' </summary>
    Private Sub AddSeperatorLine(ByVal sb As StringBuilder, ByVal count As Int32)
        For i = 1 To count
            sb.AppendLine("########################################################")
        Next
    End Sub

    ''' <summary>
    ''' Pads the label, not the value. For example, name "City" with padding 8 gives "City    :
    ''' Paris". A Nothing value joins as empty text, giving "City    : ".
    ''' </summary>
    Private Function FormatLine(ByVal name As String, ByVal value As String, ByVal namePadding As Int32) As String
        Return name.PadRight(namePadding) & ": " & value
    End Function


    Private Sub AddContact(ByVal sb As StringBuilder, ByVal ent As Contact)
        '################
        'Personal Data
        sb.AppendLine(My.Resources.LanguageRecourse.ContactPersonalData)
        sb.AppendLine()

        ' Prints the personal data first, then the contact data. Each line pairs a localized label
        ' with the record's value.
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.FullName), ent.FullName, Me.Padding))
        ' The value comes from GetInitials rather than the Initials property that supplies the
        ' label.
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Initials), ent.GetInitials, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Title), ent.Title, Me.Padding))
        ' For a Date, Nothing means the default date. When the date is the default, both lines are
        ' still written with empty values, so every contact file has the same set of lines.
        If ent.BirthDate <> Nothing Then
            sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, Date)(Function(x) x.BirthDate), ent.BirthDate.ToLongDateString, Me.Padding))
            ' The Int32 age is turned into its decimal text when it is passed to FormatLine's
            ' String parameter.
            sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, Int32)(Function(x) x.Age), ent.Age, Me.Padding))
        Else
            sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, Date)(Function(x) x.BirthDate), Nothing, Me.Padding))
            sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, Int32)(Function(x) x.Age), Nothing, Me.Padding))
        End If

        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, Enums.Gender)(Function(x) x.Gender), EnumHelper.GetLocalizedEnumString(ent.Gender), Me.Padding))
        ' The record stores a country code, and the text written is whatever
        ' CountryHelper.GetCountryByCode returns for that code.
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Nationality), UI.Common.CountryInfo.Helpers.CountryHelper.GetCountryByCode(ent.Nationality), Me.Padding))

        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.BirthPlace), ent.BirthPlace, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.BirthCountry), UI.Common.CountryInfo.Helpers.CountryHelper.GetCountryByCode(ent.BirthCountry), Me.Padding))

        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.BankAccount), ent.BankAccount, Me.Padding))

        '################
        'Contact Data
        sb.AppendLine()
        sb.AppendLine(My.Resources.LanguageRecourse.ContactContactData)
        sb.AppendLine()

        ' DefaultAddress may be Nothing. AddAddress then writes all of its labels with empty
        ' values.
        AddAddress(sb, ent.DefaultAddress)

        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Phone), ent.Phone, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Mobile), ent.Mobile, Me.Padding))

        AddEmail(sb, ent.DefaultEmail)

        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Fax), ent.Fax, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.IM), ent.IM, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Website), ent.Website, Me.Padding))

        sb.AppendLine()

    End Sub

    ''' <summary>
    ''' A Nothing email is replaced by an empty Email, so the label line is still written. When
    ''' isPersonal is True, a space and the Personal resource text are added to the label before
    ''' padding, so the padding covers the whole combined label.
    ''' </summary>
    Private Sub AddEmail(ByVal sb As StringBuilder, ByVal ent As Email, Optional ByVal isPersonal As Boolean = False)
        If ent Is Nothing Then
            ent = New Email
        End If

        Dim n As String = EntityHelper.GetLocalizedEntityString(Of Email, String)(Function(x) x.Email)
        If isPersonal Then n &= Space(1) & My.Resources.LanguageRecourse.Personal

        sb.Append(FormatLine(n, ent.Email, Me.Padding))
        If Not String.IsNullOrWhiteSpace(ent.Description) Then
            sb.Append(" (" & ent.Description & ")")
        End If
        sb.AppendLine()
    End Sub

    ''' <summary>
    ''' Writes eight lines in a fixed order, with the country code turned into country text. A
    ''' Nothing address is replaced by an empty one so the labels still appear.
    ''' </summary>
    Private Sub AddAddress(ByVal sb As StringBuilder, ByVal ent As Address)
        If ent Is Nothing Then
            ent = New Address
        End If

        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Street), ent.Street, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Number), ent.Number, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Postal), ent.Postal, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.City), ent.City, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Region), ent.Region, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Country), UI.Common.CountryInfo.Helpers.CountryHelper.GetCountryByCode(ent.Country), Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.PostOffice), ent.PostOffice, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.AdditionalInfo), ent.AdditionalInfo, Me.Padding))
    End Sub

    Private Sub AddCompany(ByVal sb As StringBuilder, ByVal ent As Company)
        ' This check covers jobs whose Company is Nothing: their company block is printed with
        ' empty values instead of throwing.
        If ent Is Nothing Then
            ent = New Company
        End If

        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Company, String)(Function(x) x.Name), ent.Name, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Company, String)(Function(x) x.Branche), ent.Branche, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Company, String)(Function(x) x.Description), ent.Description, Me.Padding))

        ' Blank lines around the address block set it apart from the name and description above
        ' and the phone, email, fax and website below.
        sb.AppendLine()

        AddAddress(sb, ent.DefaultAddress)

        sb.AppendLine()

        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Company, String)(Function(x) x.Phone), ent.Phone, Me.Padding))

        AddEmail(sb, ent.DefaultEmail)

        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Company, String)(Function(x) x.Fax), ent.Fax, Me.Padding))

        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Company, String)(Function(x) x.Website), ent.Website, Me.Padding))
    End Sub

    ''' <summary>
    ''' Unlike the other Add methods, ent is used without a Nothing check. A Nothing job throws and
    ''' ends the export.
    ''' </summary>
    Private Sub AddJob(ByVal sb As StringBuilder, ByVal ent As Job)

        ' Writes the job's title, description and department, then its company's full block, then
        ' the job's own email and phones labeled as personal.
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Job, String)(Function(x) x.Title), ent.Title, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Job, String)(Function(x) x.Description), ent.Description, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Job, String)(Function(x) x.Department), ent.Department, Me.Padding))

        sb.AppendLine()

        ' Uses the full company layout, including the company's default address and email, so each
        ' job block repeats that data.
        AddCompany(sb, ent.Company)

        AddEmail(sb, ent.Email, True)

        ' The Personal text is joined to the phone label before padding, which keeps the colon
        ' aligned with the other lines when the combined label fits within Padding.
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Job, String)(Function(x) x.Phone) & Space(1) & My.Resources.LanguageRecourse.Personal, ent.Phone, Me.Padding))
        sb.AppendLine(FormatLine(EntityHelper.GetLocalizedEntityString(Of Job, String)(Function(x) x.Mobile) & Space(1) & My.Resources.LanguageRecourse.Personal, ent.Mobile, Me.Padding))


    End Sub
#End Region

End Class
