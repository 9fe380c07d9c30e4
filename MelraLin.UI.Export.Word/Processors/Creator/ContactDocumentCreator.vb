' Exports contacts to Word with one saved file per contact. ContactDocumentCreator walks the
' contacts and gives each one a fresh document on the inherited Word application. The converter
' classes then fill that document. It may add a header and footer, saves the file under
' TargetFolder using the contact's ToString, and closes it before moving to the next contact. The
' converters collect label/value rows in WordTable objects and write headings and tables at the
' end of the document. Address and company rows can be appended to a table the caller owns instead
' of going into a table of their own, so the order of filling and inserting matters.
Imports System.ComponentModel
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums

Namespace Processors.Creator

Public Class ContactDocumentCreator
    Inherits DocumentCreator

    ''' <summary>
    ''' Raised once per contact before its document is built, so the percentage counts contacts
    ''' already finished, and the last event reports (n-1)/n of the work.
    ''' </summary>
    Public Event ProgressChanged(ByVal sender As Object, _
                                 ByVal e As ProgressChangedEventArgs)

    Public Sub Export(ByVal ents As IEnumerable(Of Contact), _
                      ByVal o As Options.ContactOptions)

        ' Count enumerates the sequence here and again in every progress message. An empty
        ' sequence gives a Double infinity rather than an error, and the loop body then never
        ' runs.
        Dim incrPercent As Double = (100 / ents.Count)

        ' Counts only contacts whose document has been saved and closed, because the increment
        ' sits after both steps.
        Dim cnt As Integer

        For Each ContactFromList In ents
            ' CInt rounds the scaled count. With 3 contacts the step is 33.33, so the third
            ' contact (cnt = 2) reports 66.67, which becomes 67.
            Dim progress As Integer = CInt(cnt * incrPercent)
            If progress > 100 Then progress = 100
            ' The message shows a zero-based position, so the first of three contacts reads "(0 /
            ' 3)".
            RaiseEvent ProgressChanged(Me, New System.ComponentModel.ProgressChangedEventArgs( _
                    progress, _
                    String.Format("{0} ({1} / {2})", ContactFromList.ToString, cnt, ents.Count)))

            'crete new contact sheet
            oWord.Visible = ActivateDocuments
            ' Replaces the shared oWordDoc, so the inherited SaveAs, the page-break helpers and
            ' the later Close all act on this contact's new document.
            oWordDoc = oWord.Documents.Add(oMissing, oMissing, oMissing, oMissing)

            'write contact information
            Dim cov As New ContactToWordConvertor
            ' The contact page always comes first; each optional section below is appended after
            ' it in a fixed order.
            cov.InsertPage(oWordDoc, ContactFromList, o.IncludeComment)

            'add all Emails
            If o.IncludeAllEmails Then
                ' Each optional section begins on a new page, followed by a heading built with
                ' size 14 and True, unlike the False used for the contact page headings.
                Me.InsertPageBreak(oWordDoc)

                Dim p As New WordParagraph(oWordDoc, _
                                           My.Resources.LanguageRecourse.DocumentCreatorAllEmails, _
                                           14, True)
                p.AddParagraphAtEnd()


                Dim emailConv As New EmailToWordConvertor
                For Each EmailFromList In ContactFromList.Emails
                    ' Each email is followed by a blank line that separates consecutive entries.
                    emailConv.InsertPage(oWordDoc, EmailFromList, Nothing)
                    Me.InsertBlankLine(oWordDoc)
                Next
            End If

            'add all Addresses
            If o.IncludeAllAddresses Then
                Me.InsertPageBreak(oWordDoc)

                Dim p As New WordParagraph(oWordDoc, _
                                           My.Resources.LanguageRecourse.DocumentCreatorAllAddresses, _
                                           14, True)
                p.AddParagraphAtEnd()

                Dim addressConv As New AddressToWordConvertor
                For Each AddressFromList In ContactFromList.Addresses
                    ' Passing Nothing as the table makes each address build and insert its own
                    ' table right away, rather than sharing one table.
                    addressConv.InsertPage(oWordDoc, AddressFromList, Nothing)
                    Me.InsertBlankLine(oWordDoc)
                Next
            End If

            'add all Jobs
            If o.IncludeAllJobs Then
                Me.InsertPageBreak(oWordDoc)

                Dim p As New WordParagraph(oWordDoc, _
                                           My.Resources.LanguageRecourse.DocumentCreatorAllJobs, _
                                           14, True)
                p.AddParagraphAtEnd()

                Dim jobConv As New JobToWordConvertor
                ' The section already began with a page break, so jobs are separated by breaks
                ' only between entries and never before the first one.
                Dim first As Boolean = True
                For Each JobFromlist In ContactFromList.Jobs
                    If Not first Then
                        Me.InsertPageBreak(oWordDoc)
                    End If
                    jobConv.InsertPage(oWordDoc, JobFromlist)
                    first = False
                Next
            End If

            'insert footer & header
            If o.IncludeHeaderAndFooter Then
                ' The header text is the same ToString value used for the file name, so each saved
                ' file's header names its contact.
                Me.AddHeader(oWordDoc, ContactFromList.ToString)
                Me.AddFooter(oWordDoc)
            End If

            'save to disc
            Try
                ' A save error ends the export, naming the contact; the caller shows it.
                Me.SaveAs(System.IO.Path.Combine(Me.TargetFolder, ContactFromList.ToString))
            Catch ex As Exception
                'invalid characters probably
                Throw New IO.IOException(String.Format("{0}: {1}", ContactFromList.ToString, ex.Message), ex)
            End Try

            'close the file for new personen
            oWordDoc.Close(oFalse, oMissing, oMissing)

            ' An exception from SaveAs leaves the loop before this line, so no later contacts are
            ' exported.
            cnt += 1
        Next
    End Sub

End Class

''' <summary>
''' Writes a contact's overview page: a personal-data table that also holds the default address,
''' then a contact-details table, each preceded by its heading.
''' </summary>
Public Class ContactToWordConvertor

    Public Sub InsertPage(ByVal wdoc As Microsoft.Office.Interop.Word.Document, _
                          ByVal ent As Contact, _
                          ByVal includeComment As Boolean)

        'get contact information
        Dim pContact As New WordParagraph(wdoc, My.Resources.LanguageRecourse.DocumentCreatorPersonalData, 14, False)
        ' Both heading paragraphs are only constructed here; they are written later, interleaved
        ' with the tables in the required order.
        Dim pContactDetails As New WordParagraph(wdoc, My.Resources.LanguageRecourse.DocumentCreatorContactData, 14, False)

        Dim wT1 As New WordTable
        Dim wT2 As New WordTable

        ' Both tables are bound to the target document before any rows are queued.
        wT1.wDoc = wdoc
        wT2.wDoc = wdoc

        ' Each row's key is the localized label for the property selected by the lambda, and its
        ' value is the contact's raw data.
        wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.FullName), ent.FullName))             'Vollständiger Name
        wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Initials), ent.GetInitials))                 'Initialien
        wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Title), ent.Title))         'Titel
        ' For a Date, Nothing means the default date, so a contact without a birth date still gets
        ' birth date and age rows but with empty values. This keeps the table's row layout the
        ' same for every contact.
        If Not ent.BirthDate = Nothing Then
            wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, Date)(Function(x) x.BirthDate), ent.BirthDate.ToLongDateString))        'Geburtstag
            wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, Integer)(Function(x) x.Age), ent.Age))                               'Alter
        Else
            wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, Date)(Function(x) x.BirthDate), Nothing))        'Geburtstag
            wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, Integer)(Function(x) x.Age), Nothing))                               'Alter
        End If
        wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, Gender)(Function(x) x.Gender), UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(ent.Gender)))         'Geschlecht
        wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Nationality), CountryInfo.Helpers.CountryHelper.GetCountryByCode(ent.Nationality)))      'Nationality
        wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.BirthPlace), ent.BirthPlace))               'Geburtsort
        wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.BirthCountry), CountryInfo.Helpers.CountryHelper.GetCountryByCode(ent.BirthCountry)))        'Geburtsland
        wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.BankAccount), ent.BankAccount))                                  'Bankverbindung
        ' An empty row separates the personal data from the address rows appended just after it.
        wT1.Values.Add(New KeyValuePair(Of String, String)(Nothing, Nothing))

        Dim addConv As New AddressToWordConvertor
        ' Passing wT1 makes the address converter append its rows to this table and skip inserting
        ' it; a missing default address becomes an empty Address, so the rows still appear.
        addConv.InsertPage(wdoc, ent.DefaultAddress, wT1)

        wT2.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Phone), ent.Phone))                                           'Telefon
        wT2.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Mobile), ent.Mobile))                                           'Telefon mobil
        ' A missing default email still yields an Email row, with an empty value.
        If Not ent.DefaultEmail Is Nothing Then
            wT2.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, Email)(Function(x) x.DefaultEmail), ent.DefaultEmail.Email))                        'Email
        Else
            wT2.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, Email)(Function(x) x.DefaultEmail), Nothing))
        End If
        wT2.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Fax), ent.Fax))                                               'Fax
        wT2.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.IM), ent.IM))                                                   'IM
        wT2.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Website), ent.Website))                                        'Website

        'content in a tables
        If includeComment Then
            ' Adding the comment row to wT2 comes with an empty row in wT1 at the same time.
            wT1.Values.Add(New KeyValuePair(Of String, String)(Nothing, Nothing))
            wT2.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Contact, String)(Function(x) x.Comment), ent.Comment))                                       'Kommentar
        End If

        ' Writes heading, table, heading, table in this order, so each heading lands directly
        ' above its table.
        pContact.AddParagraphAtEnd()
        wT1.AddTableAtEnd()
        pContactDetails.AddParagraphAtEnd()
        wT2.AddTableAtEnd()
    End Sub
End Class

Public Class AddressToWordConvertor

    ''' <summary>
    ''' With no extendTable the address gets its own table, inserted at the end; with one, rows are
    ''' only appended and the caller decides when the table is inserted.
    ''' </summary>
    Public Sub InsertPage(ByVal wdoc As Microsoft.Office.Interop.Word.Document, _
                          ByVal ent As Address, _
                          Optional ByVal extendTable As WordTable = Nothing)
        Dim wT As WordTable

        If extendTable Is Nothing Then
            wT = New WordTable
        Else
            wT = extendTable
        End If

        ' A null address is replaced by a new Address, so every label row is still written.
        If ent Is Nothing Then ent = New Address

        ' This also sets the document on a caller's table; in the contact path it is the same
        ' document already assigned.
        wT.wDoc = wdoc

        wT.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Street), ent.Street))                   'Strasse
        wT.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Number), ent.Number))                   'Hausnummer
        wT.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Postal), ent.Postal))                   'PLZ
        wT.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.City), ent.City))                         'Stadt
        wT.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Region), ent.Region))                      'Region
        ' Country is stored as a code and written as the country returned by the lookup.
        wT.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.Country), CountryInfo.Helpers.CountryHelper.GetCountryByCode(ent.Country)))        'Land
        wT.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.PostOffice), ent.PostOffice))      'Post office
        wT.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Address, String)(Function(x) x.AdditionalInfo), ent.AdditionalInfo))    'Addition information

        ' Only a table this method created is inserted here; a borrowed table is left for its
        ' owner.
        If extendTable Is Nothing Then
            wT.AddTableAtEnd()
        End If
    End Sub

End Class

Public Class CompanyToWordConvertor

    ''' <summary>
    ''' extendTable is ByRef. When given, the company and address rows go into the caller's table,
    ''' and the caller gets back the details table in its place.
    ''' </summary>
    Public Sub InsertPage(ByVal wdoc As Microsoft.Office.Interop.Word.Document, _
                          ByVal ent As Company, _
                          Optional ByRef extendTable As WordTable = Nothing)

        'get company information
        Dim pCompany As New WordParagraph(wdoc, My.Resources.LanguageRecourse.DocumentCreatorCompanyData, 14, False)
        Dim pDetails As New WordParagraph(wdoc, My.Resources.LanguageRecourse.DocumentCreatorContactData, 14, False)

        Dim wT1 As WordTable

        ' When extendTable is given, wT1 is the caller's table itself rather than a copy.
        If extendTable Is Nothing Then wT1 = New WordTable Else wT1 = extendTable
        If ent Is Nothing Then ent = New Company
        Dim wT2 As New WordTable

        wT1.wDoc = wdoc
        wT2.wDoc = wdoc

        wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Company, String)(Function(x) x.Name), ent.Name))             'Name
        wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Company, String)(Function(x) x.Branche), ent.Branche))       'Branche
        wT1.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Company, String)(Function(x) x.Description), ent.Description))   'Description
        wT1.Values.Add(New KeyValuePair(Of String, String)(Nothing, Nothing))

        Dim addConv As New AddressToWordConvertor
        addConv.InsertPage(wdoc, ent.DefaultAddress, wT1)

        ' The caller's variable is repointed to wT2 before wT2 has any rows. Because it is the
        ' same object, the rows added next are still visible to the caller.
        If Not extendTable Is Nothing Then
            extendTable = wT2
        End If

        wT2.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Company, String)(Function(x) x.Phone), ent.Phone))            'Phone
        If Not ent.DefaultEmail Is Nothing Then
            wT2.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Company, Email)(Function(x) x.DefaultEmail), ent.DefaultEmail.Email))   'Email
        Else
            wT2.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Company, Email)(Function(x) x.DefaultEmail), Nothing))
        End If
        wT2.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Company, String)(Function(x) x.Fax), ent.Fax))                  'Fax
        wT2.Values.Add(New KeyValuePair(Of String, String)(UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Of Company, String)(Function(x) x.Website), ent.Website))           'Website

        pCompany.AddParagraphAtEnd()
        ' wT1 is inserted in both cases, so a table passed in through extendTable is written here,
        ' not by the caller.
        wT1.AddTableAtEnd()
        pDetails.AddParagraphAtEnd()

        ' With extendTable passed, the contact-details heading is still written, and wT2 goes back
        ' through extendTable for the caller to extend and insert.
        If extendTable Is Nothing Then
            ' After the reassignment above, extendTable is Nothing only if the caller passed
            ' Nothing. So wT2 is inserted here only when this method owns every table.
            wT2.AddTableAtEnd()
        End If
    End Sub

End Class

End Namespace
