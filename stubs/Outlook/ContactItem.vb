' Stands in for Outlook's ContactItem (see Application.vb): the fields of one contact.
Public Class ContactItem
    ''' <summary>
    ''' Unset fields stay Nothing here, whereas Outlook gives empty strings for its unset text
    ''' fields.
    ''' </summary>
    Public Property FirstName As String
    Public Property MiddleName As String
    Public Property LastName As String
    Public Property Title As String
    ''' <summary>
    ''' Nothing (Date.MinValue) when the card has no birthday.
    ''' </summary>
    Public Property Birthday As Date
    Public Property Gender As OlGender
    Public Property Email1Address As String
    Public Property Email2Address As String
    Public Property Email3Address As String
    Public Property HomeTelephoneNumber As String
    Public Property MobileTelephoneNumber As String
    Public Property BusinessTelephoneNumber As String
    Public Property HomeFaxNumber As String
    Public Property WebPage As String
    Public Property IMAddress As String
    Public Property Body As String
    Public Property CompanyName As String
    Public Property Department As String
    Public Property JobTitle As String
    Public Property HomeAddressStreet As String
    Public Property HomeAddressPostalCode As String
    Public Property HomeAddressCity As String
    Public Property HomeAddressState As String
    Public Property HomeAddressCountry As String
End Class
