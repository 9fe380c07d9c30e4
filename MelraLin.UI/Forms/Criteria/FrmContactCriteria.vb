' Defines the search-criteria form for Contact records, built on the shared FrmCriteria base. It
' overrides LoadFields to register each Contact property a user can filter on, including nested
' paths through the default address, email, job, company and picture. It then marks Firstname as
' the default field and calls the base LoadFields last, after every field and the default are
' registered.
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Entities

Namespace Forms.Criteria
    Public Class FrmContactCriteria
        Inherits FrmCriteria

#Region "Constructor"
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Hands an existing Critirea object straight to the base constructor, with no handling of
        ''' its own.
        ''' </summary>
        Public Sub New(ByVal crit As Critirea)
            MyBase.New(crit)
        End Sub
#End Region

        ''' <summary>
        ''' Order of the AddField calls is the order the fields are registered with the base form.
        ''' Add, move or remove a searchable Contact property only by editing this list.
        ''' </summary>
        Friend Overrides Sub LoadFields()
            ' Each call passes a lambda selecting the property and a Type object. In every call
            ' here the Type equals the second generic argument, such as String with
            ' GetType(String), so a new line should keep the two in step.
            AddField(Of Contact, String)(Function(x) x.Firstname, GetType(String))
            AddField(Of Contact, String)(Function(x) x.Middlename, GetType(String))
            AddField(Of Contact, String)(Function(x) x.Lastname, GetType(String))
            AddField(Of Contact, String)(Function(x) x.Initials, GetType(String))
            AddField(Of Contact, String)(Function(x) x.Title, GetType(String))
            ' Date-typed fields share one pattern: Date as the generic argument and GetType(Date)
            ' as the Type.
            AddField(Of Contact, Date)(Function(x) x.BirthDate, GetType(Date))
            AddField(Of Contact, Date)(Function(x) x.Anniversary, GetType(Date))
            ' Integer fields begin here; Age is registered the same way as the stored values.
            AddField(Of Contact, Integer)(Function(x) x.Age, GetType(Integer))
            AddField(Of Contact, String)(Function(x) x.BirthCountry, GetType(String))
            AddField(Of Contact, String)(Function(x) x.BirthPlace, GetType(String))
            AddField(Of Contact, String)(Function(x) x.Nationality, GetType(String))
            AddField(Of Contact, String)(Function(x) x.NIN, GetType(String))
            'Addresses
            AddField(Of Contact, Integer)(Function(x) x.DefaultAddress.Id, GetType(Integer))
            AddField(Of Contact, String)(Function(x) x.DefaultAddress.Street, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultAddress.Number, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultAddress.Postal, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultAddress.City, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultAddress.Region, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultAddress.Country, GetType(String))
            AddField(Of Contact, String)(Function(x) x.Phone, GetType(String))
            AddField(Of Contact, String)(Function(x) x.Mobile, GetType(String))
            AddField(Of Contact, String)(Function(x) x.IM, GetType(String))
            AddField(Of Contact, String)(Function(x) x.Website, GetType(String))
            'Emails
            AddField(Of Contact, Integer)(Function(x) x.DefaultEmail.Id, GetType(Integer))
            AddField(Of Contact, String)(Function(x) x.DefaultEmail.Email, GetType(String))
            'Job
            AddField(Of Contact, Integer)(Function(x) x.DefaultJob.Id, GetType(Integer))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Title, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Department, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Description, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Phone, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Mobile, GetType(String))
            ' Path goes three levels, from the default job to its email and then that email's Id
            ' and address.
            AddField(Of Contact, Integer)(Function(x) x.DefaultJob.Email.Id, GetType(Integer))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Email.Email, GetType(String))
            'Company
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Company.Name, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Company.Branche, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Company.Description, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Company.Phone, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Company.Website, GetType(String))
            ' Company email and address paths reach four levels deep, through DefaultJob and
            ' Company before the final property.
            AddField(Of Contact, Integer)(Function(x) x.DefaultJob.Company.DefaultEmail.Id, GetType(Integer))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Company.DefaultEmail.Email, GetType(String))
            'Company Addresses
            AddField(Of Contact, Integer)(Function(x) x.DefaultJob.Company.DefaultAddress.Id, GetType(Integer))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Company.DefaultAddress.Street, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Company.DefaultAddress.Number, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Company.DefaultAddress.Postal, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Company.DefaultAddress.City, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Company.DefaultAddress.Region, GetType(String))
            AddField(Of Contact, String)(Function(x) x.DefaultJob.Company.DefaultAddress.Country, GetType(String))
            'Picture
            AddField(Of Contact, Integer)(Function(x) x.Picture.Id, GetType(Integer))
            AddField(Of Contact, String)(Function(x) x.Picture.Name, GetType(String))
            'Other
            AddField(Of Contact, Boolean)(Function(x) x.IsFavorite, GetType(Boolean))
            AddField(Of Contact, String)(Function(x) x.Comment, GetType(String))
            ' Contact's own Id and timestamps come last, after all nested paths.
            AddField(Of Contact, Integer)(Function(x) x.Id, GetType(Integer))
            AddField(Of Contact, Date)(Function(x) x.Modified, GetType(Date))
            AddField(Of Contact, Date)(Function(x) x.Created, GetType(Date))
            'default
            DefaultField(Of Contact, String)(Function(x) x.Firstname)
            ' Base call comes after every AddField and the DefaultField call, so the base version
            ' runs with the full field list and default already in place.
            MyBase.LoadFields()
        End Sub
    End Class
End Namespace
