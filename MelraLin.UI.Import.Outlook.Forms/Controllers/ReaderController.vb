Imports System.ComponentModel
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common.CountryInfo.Helpers
Imports OlInterop = Microsoft.Office.Interop.Outlook

Namespace Global.MelraLin.UI.Import.Outlook.Controllers
''' <summary>
''' Reads the contacts of Outlook's default contacts folder into new, unsaved contacts, each tagged
''' with ImportTag. New connects to Outlook; SearchForContacts does the reading (on a worker thread)
''' and reports each contact through ProgressChanged, with its name as the user state.
''' </summary>
Public Class ReaderController

    Public Event ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)

    Private ReadOnly _contactsFolder As OlInterop.MAPIFolder

    Public Sub New()
        Dim app As New OlInterop.Application
        _contactsFolder = app.GetNamespace("MAPI").GetDefaultFolder(OlInterop.OlDefaultFolders.olFolderContacts)
    End Sub

    ''' <summary>
    ''' The number of items in the contacts folder.
    ''' </summary>
    Public ReadOnly Property ContactCount As Integer
        Get
            Return _contactsFolder.Items.Count
        End Get
    End Property

    Public Property ImportTag As Tag

    ''' <summary>
    ''' The contacts of the last search.
    ''' </summary>
    Public ReadOnly Property Contacts As New List(Of Contact)

    Public Sub SearchForContacts()
        Contacts.Clear()
        ' Contacts of the same company share one new company.
        Dim companies As New Dictionary(Of String, Company)(StringComparer.CurrentCultureIgnoreCase)
        Dim items As OlInterop.Items = _contactsFolder.Items
        Dim done As Integer = 0

        For Each item As Object In items
            done += 1
            ' The folder may hold other items too (distribution lists); only contacts are read.
            Dim oc As OlInterop.ContactItem = TryCast(item, OlInterop.ContactItem)
            If oc Is Nothing Then Continue For

            Dim cnt As New Contact With {.Firstname = oc.FirstName, .Middlename = oc.MiddleName, .Lastname = oc.LastName, .Title = oc.Title,
                                         .Phone = oc.HomeTelephoneNumber, .Mobile = oc.MobileTelephoneNumber, .Fax = oc.HomeFaxNumber,
                                         .Website = oc.WebPage, .IM = oc.IMAddress, .Comment = oc.Body}
            If oc.Birthday <> Nothing Then cnt.BirthDate = oc.Birthday
            Select Case oc.Gender
                Case OlInterop.OlGender.olMale
                    cnt.Gender = Domain.Enums.Gender.Male
                Case OlInterop.OlGender.olFemale
                    cnt.Gender = Domain.Enums.Gender.Female
                Case Else
                    cnt.Gender = Domain.Enums.Gender.NA
            End Select

            For Each adr As String In {oc.Email1Address, oc.Email2Address, oc.Email3Address}
                If Not String.IsNullOrWhiteSpace(adr) Then cnt.Emails.Add(New Email With {.Email = adr})
            Next

            If Not String.IsNullOrWhiteSpace(oc.HomeAddressStreet & oc.HomeAddressPostalCode & oc.HomeAddressCity & oc.HomeAddressState & oc.HomeAddressCountry) Then
                cnt.Addresses.Add(New Address With {.Street = oc.HomeAddressStreet, .Postal = oc.HomeAddressPostalCode, .City = oc.HomeAddressCity,
                                                    .Region = oc.HomeAddressState, .Country = CountryHelper.GetCodeByCountry(oc.HomeAddressCountry)})
            End If

            If Not String.IsNullOrWhiteSpace(oc.CompanyName) Then
                If Not companies.ContainsKey(oc.CompanyName) Then companies.Add(oc.CompanyName, New Company With {.Name = oc.CompanyName})
                ' A job needs a title; a blank one gets the default.
                Dim title As String = If(String.IsNullOrWhiteSpace(oc.JobTitle), Global.MelraLin.UI.Import.Outlook.Forms.My.Resources.LanguageRecourse.ImportJobDefaultTitle, oc.JobTitle)
                cnt.Jobs.Add(New Job With {.Company = companies(oc.CompanyName), .Title = title, .Department = oc.Department, .Phone = oc.BusinessTelephoneNumber})
            End If

            ' The first e-mail (Outlook's primary one), the home address and the job are the
            ' defaults, so the table shows them before the contacts are saved.
            cnt.DefaultEmail = cnt.Emails.FirstOrDefault()
            cnt.DefaultAddress = cnt.Addresses.FirstOrDefault()
            cnt.DefaultJob = cnt.Jobs.FirstOrDefault()
            If ImportTag IsNot Nothing Then cnt.Tags.Add(ImportTag)

            Contacts.Add(cnt)
            RaiseEvent ProgressChanged(Me, New ProgressChangedEventArgs(100 * done \ items.Count, String.Format(Global.MelraLin.UI.Import.Outlook.Forms.My.Resources.LanguageRecourse.ReadingOutlookProgressDescription, cnt.FullName)))
        Next
    End Sub

End Class
End Namespace
