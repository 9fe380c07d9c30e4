' Holds a person record built from names, contact details, birth data and a picture, with
' addresses, emails, jobs, categories and tags kept in entity collections. As in the company
' entity, the parameterless constructor creates the collections empty, while the provider
' constructor lets each one load from a Lazy on its first read. String setters filter their value
' and raise a change notification. Derived values come from several places: the full name and the
' initials-based name are built from the name parts on each read, GetInitials builds initials from
' the first name when none are stored, and the birth-date setter stores an age computed at that
' moment. A dirty-state change in any collection marks the contact dirty, and marking the contact
' new marks each of its jobs new as well.
Imports MelraLin.Domain.Validate
Imports MelraLin.Domain.Exceptions
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Helpers
Imports MelraLin.Domain.Interfaces
Imports MelraLin.Domain.Enums

Namespace Entities

    <Serializable()> _
    Public Class Contact
        Inherits EntityBase
        Implements IAddressable, IEmailable, IPictureable, ICommentable, ICategorizable, IJobable, ITagable
        ''' <summary>
        ''' Friend fields can be written by any code in the assembly; writing them directly bypasses
        ''' the filtering, the age calculation and the change notification done by the setters.
        ''' </summary>
        Friend _firstname As String
        Friend _middlename As String
        Friend _lastname As String
        Friend _comment As String
        Friend _email As String 'deprecated
        Friend _fax As String
        Friend _gender As Gender
        Friend _im As String
        Friend _initials As String
        Friend _isFavorite As Boolean
        Friend _nationality As String
        Friend _website As String
        Friend _phone As String
        Friend _mobile As String
        Friend _title As String
        Friend _nin As String
        Friend _birthPlace As String
        ''' <summary>
        ''' A DateTime that was never set holds its default value, which Anniversary and GetAge
        ''' treat as "no birth date".
        ''' </summary>
        Friend _birthDate As DateTime
        Friend _birthCountry As String
        ''' <summary>
        ''' Cached by the BirthDate setter and never recomputed on its own, so Age reflects the day
        ''' BirthDate was last assigned.
        ''' </summary>
        Friend _age As Integer
        ''' <summary>
        ''' Backing field of the BankAccount property, despite its spelling.
        ''' </summary>
        Friend _backAccount As String

        Friend _defaultAddress As Address
        Friend _defaultEmail As Email
        Friend _defaultJob As Job
        Friend _picture As Picture

        ''' <summary>
        ''' WithEvents lets SetDirty's Handles clause follow whatever instance a lazy getter later
        ''' assigns to these fields.
        ''' </summary>
        Friend WithEvents _addresses As IEntityCollection(Of Address)
        Friend WithEvents _emails As IEntityCollection(Of Email)
        Friend WithEvents _jobs As IEntityCollection(Of Job)
        Friend WithEvents _categories As IEntityCollection(Of Category)
        Friend WithEvents _tags As IEntityCollection(Of Tag)

        Private myAddresProvider As Lazy(Of IEntityCollection(Of Address))
        Private myEmailProvider As Lazy(Of IEntityCollection(Of Email))
        Private myCategoryProvider As Lazy(Of IEntityCollection(Of Category))
        Private myTagProvider As Lazy(Of IEntityCollection(Of Tag))
        Private myJobProvider As Lazy(Of IEntityCollection(Of Job))

        ''' <summary>
        ''' Eager path: all five collections exist at once and the providers remain Nothing, so the
        ''' getters return these collections directly.
        ''' </summary>
        Public Sub New()
            _addresses = New EntityCollection(Of Address)
            _emails = New EntityCollection(Of Email)
            _jobs = New EntityCollection(Of Job)
            _categories = New EntityCollection(Of Category)
            _tags = New EntityCollection(Of Tag)
        End Sub
        ''' <summary>
        ''' Lazy path: the collection fields stay Nothing until first read. A provider passed as
        ''' Nothing leaves its getter returning Nothing.
        ''' </summary>
        Public Sub New(ByVal addressProvider As Lazy(Of IEntityCollection(Of Address)),
                        ByVal emailProvider As Lazy(Of IEntityCollection(Of Email)),
                        ByVal categoryProvider As Lazy(Of IEntityCollection(Of Category)),
                        ByVal tagProvider As Lazy(Of IEntityCollection(Of Tag)),
                        ByVal jobProvider As Lazy(Of IEntityCollection(Of Job)))
            myAddresProvider = addressProvider
            myEmailProvider = emailProvider
            myCategoryProvider = categoryProvider
            myTagProvider = tagProvider
            myJobProvider = jobProvider
        End Sub

        Public ReadOnly Property FullName As String
            Get
                ' In Visual Basic, comparing a string with Nothing treats Nothing as empty, so
                ' this branch runs only for a non-empty middle name. The final Trim removes the
                ' space left by a missing first or last name. For example, Firstname "Anna", no
                ' middle name and Lastname "Berg" gives "Anna Berg " before the trim and "Anna
                ' Berg" after it.
                If Middlename <> Nothing Then
                    Return String.Format("{0} {1} {2}", Firstname, Middlename, Lastname).Trim
                Else
                    Return String.Format("{0} {1} ", Firstname, Lastname).Trim
                End If
            End Get
        End Property
        Public ReadOnly Property FullNameInitials As String
            Get
                ' Same layout as FullName, but the first name is replaced by GetInitials. For
                ' example, Firstname "jean paul", no stored initials, Middlename "M" and Lastname
                ' "Dupont" gives "J.P. M Dupont".
                If Middlename <> Nothing Then
                    Return String.Format("{0} {1} {2}", GetInitials(), Middlename, Lastname).Trim
                Else
                    Return String.Format("{0} {1} ", GetInitials(), Lastname).Trim
                End If
            End Get
        End Property
        Public Property Firstname As String
            Get
                Return _firstname
            End Get
            Set(ByVal value As String)
                _firstname = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Firstname")
            End Set
        End Property
        Public Property Lastname As String
            Get
                Return _lastname
            End Get
            Set(ByVal value As String)
                _lastname = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Lastname")
            End Set
        End Property
        Public Property Middlename As String
            Get
                Return _middlename
            End Get
            Set(ByVal value As String)
                _middlename = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Middlename")
            End Set
        End Property
        Public Property Comment As String Implements ICommentable.Comment
            Get
                Return _comment
            End Get
            Set(ByVal value As String)
                _comment = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Comment")
            End Set
        End Property
        Public Property Fax As String
            Get
                Return _fax
            End Get
            Set(ByVal value As String)
                _fax = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Fax")
            End Set
        End Property
        Public Property IM As String
            Get
                Return _im
            End Get
            Set(ByVal value As String)
                _im = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("IM")
            End Set
        End Property
        Public Property Initials As String
            Get
                Return _initials
            End Get
            Set(ByVal value As String)
                ' A Nothing value leaves the stored initials unchanged, but the notification is
                ' still raised. Any other value is upper-cased before filtering, so stored
                ' initials are upper case.
                If value IsNot Nothing Then
                    _initials = HelperValidator.FilterAndTrimIsNullOrEmpty(value.ToUpper)
                End If

                OnPropertyChanged("Initials")
            End Set
        End Property
        Public Property BankAccount As String
            Get
                Return _backAccount
            End Get
            Set(ByVal value As String)
                _backAccount = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("BankAccount")
            End Set
        End Property
        Public Property IsFavorite As Boolean
            Get
                Return _isFavorite
            End Get
            Set(ByVal value As Boolean)
                _isFavorite = value
                OnPropertyChanged("IsFavorite")
            End Set
        End Property
        Public Property Nationality As String
            Get
                Return _nationality
            End Get
            Set(ByVal value As String)
                _nationality = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Nationality")
            End Set
        End Property
        Public Property NIN As String
            Get
                Return _nin
            End Get
            Set(ByVal value As String)
                _nin = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("NIN")
            End Set
        End Property
        Public Property Title As String
            Get
                Return _title
            End Get
            Set(ByVal value As String)
                _title = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Title")
            End Set
        End Property
        Public Property Website As String
            Get
                Return _website
            End Get
            Set(ByVal value As String)
                _website = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Website")
            End Set
        End Property
        Public Property BirthCountry As String
            Get
                Return _birthCountry
            End Get
            Set(ByVal value As String)
                _birthCountry = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("BirthCountry")
            End Set
        End Property
        Public Property BirthDate As DateTime
            Get
                Return _birthDate
            End Get
            Set(ByVal value As DateTime)
                _birthDate = value
                ' The age is computed here, at assignment time, so Age does not advance as the
                ' calendar moves on.
                _age = GetAge(value)
                OnPropertyChanged("BirthDate")
            End Set
        End Property
        Public ReadOnly Property Age As Integer
            Get
                Return _age
            End Get
        End Property
        Public ReadOnly Property Anniversary As DateTime
            Get
                ' An unset birth date yields Nothing, which for DateTime is its default value.
                ' Otherwise the result is the next occurrence of the birthday, and a birthday
                ' falling today counts as this year's date.
                If _birthDate <> Nothing Then
                    ' The birthday has already passed this year when its month is earlier, or when
                    ' the month is the same and its day is earlier. For example, birth month 3 day
                    ' 5 against today's month 3 day 9 moves the result to next year.
                    If BirthDate.Month < Now.Month Or (BirthDate.Month = Now.Month And BirthDate.Day < Now.Day) Then
                        ' Already  occured this  year, next year
                        If Not DateTime.IsLeapYear((Now.AddYears(1)).Year) And _birthDate.Month = 2 And _birthDate.Day = 29 Then
                            'Next year is not bissextile
                            Return New DateTime((Now.AddYears(1)).Year, 2, 28)
                        Else
                            Return New DateTime((Now.AddYears(1)).Year, _birthDate.Month, _birthDate.Day)
                        End If
                    Else
                        ' Same 29 February handling as above, checked against the current year for
                        ' a birthday that is still ahead or is today.
                        If Not DateTime.IsLeapYear(Now.Year) And _birthDate.Month = 2 And _birthDate.Day = 29 Then
                            'This year is not bissextile
                            Return New DateTime(Now.Year, 2, 28)
                        Else
                            Return New DateTime(Now.Year, _birthDate.Month, _birthDate.Day)
                        End If
                    End If
                Else
                    Return Nothing
                End If
            End Get
        End Property
        Public Property BirthPlace As String
            Get
                Return _birthPlace
            End Get
            Set(ByVal value As String)
                _birthPlace = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("BirthPlace")
            End Set
        End Property
        Public Property Gender As Gender
            Get
                Return _gender
            End Get
            Set(ByVal value As Gender)
                _gender = value
                OnPropertyChanged("Gender")
            End Set
        End Property
        Public Property Mobile As String
            Get
                Return _mobile
            End Get
            Set(ByVal value As String)
                _mobile = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Mobile")
            End Set
        End Property
        Public Property Phone As String
            Get
                Return _phone
            End Get
            Set(ByVal value As String)
                _phone = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Phone")
            End Set
        End Property
        Public Property DefaultAddress As Address Implements IAddressable.DefaultAddress
            Get
                Return _defaultAddress
            End Get
            Set(ByVal value As Address)
                _defaultAddress = value
                OnPropertyChanged("DefaultAddress")
            End Set
        End Property
        Public Property DefaultEmail As Email Implements IEmailable.DefaultEmail
            Get
                Return _defaultEmail
            End Get
            Set(ByVal value As Email)
                _defaultEmail = value
                OnPropertyChanged("DefaultEmail")
            End Set
        End Property
        Public Property DefaultJob As Job Implements IJobable.DefaultJob
            Get
                Return _defaultJob
            End Get
            Set(ByVal value As Job)
                _defaultJob = value
                OnPropertyChanged("DefaultJob")
            End Set
        End Property
        Public Property Picture As Picture Implements IPictureable.Picture
            Get
                Return _picture
            End Get
            Set(ByVal value As Picture)
                _picture = value
                OnPropertyChanged("Picture")
            End Set
        End Property
        Public ReadOnly Property Addresses As IEntityCollection(Of Address) Implements IAddressable.Addresses
            Get
                If _addresses Is Nothing AndAlso myAddresProvider IsNot Nothing Then
                    _addresses = myAddresProvider.Value
                End If
                Return _addresses
            End Get
        End Property
        Public ReadOnly Property Emails As IEntityCollection(Of Email) Implements IEmailable.Emails
            Get
                If _emails Is Nothing AndAlso myEmailProvider IsNot Nothing Then
                    _emails = myEmailProvider.Value
                End If
                Return _emails
            End Get
        End Property
        Public ReadOnly Property Categories As IEntityCollection(Of Category) Implements ICategorizable.Categories
            Get
                If _categories Is Nothing AndAlso myCategoryProvider IsNot Nothing Then
                    _categories = myCategoryProvider.Value
                End If
                Return _categories
            End Get
        End Property
        Public ReadOnly Property Tags As IEntityCollection(Of Tag) Implements ITagable.Tags
            Get
                If _tags Is Nothing AndAlso myTagProvider IsNot Nothing Then
                    _tags = myTagProvider.Value
                End If
                Return _tags
            End Get
        End Property
        Public ReadOnly Property Jobs As IEntityCollection(Of Job) Implements IJobable.Jobs
            Get
                If _jobs Is Nothing AndAlso myJobProvider IsNot Nothing Then
                    _jobs = myJobProvider.Value
                End If
                Return _jobs
            End Get
        End Property
        ''' <summary>
        ''' Counts whole years: the difference between the years, minus one when this year's
        ''' birthday is still ahead. For example, a year difference of 30 with birth month 5 day 20
        ''' against today's month 5 day 10 gives 29. A default, unset date returns Nothing, which is
        ''' 0 for Integer.
        ''' </summary>
        Public Function GetAge(ByVal BD As DateTime) As Integer
            If BD = Nothing Then
                Return Nothing
            End If
            Dim age As Integer = DateTime.Now.Year - BD.Year
            If (DateTime.Now.Month < BD.Month) Or ((DateTime.Now.Month = BD.Month) And (DateTime.Now.Day < BD.Day)) Then
                age = age - 1
            End If
            Return age
        End Function
        Public Function GetInitials() As String
            ' Stored initials take precedence. Initials are derived only when none are stored and
            ' a first name exists; if both are blank, the stored value (possibly Nothing) comes
            ' back.
            If String.IsNullOrWhiteSpace(Initials) AndAlso Not String.IsNullOrWhiteSpace(Firstname) Then
                Dim ini = String.Empty
                ' Consecutive spaces produce empty pieces, which the Nothing comparison below
                ' skips because an empty string equals Nothing in Visual Basic.
                Dim pr As String() = Firstname.Split(" ")
                For Each f As String In pr
                    If f <> Nothing Then
                        ' Each word contributes its first character followed by a dot, so "jean
                        ' paul" builds "j.p." and becomes "J.P." after ToUpper.
                        ini = String.Concat(ini, f.Chars(0), ".")
                    End If
                Next
                Return ini.ToUpper
            Else
                Return Initials
            End If
        End Function
        ''' <summary>
        ''' Shows the trimmed full name, which is an empty string when no name parts are set.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return FullName
        End Function
        ''' <summary>
        ''' A dirty-state change in any of the five collections marks the contact dirty; collections
        ''' not yet loaded raise nothing.
        ''' </summary>
        Private Sub SetDirty() Handles _addresses.DirtyStateChanged, _
            _emails.DirtyStateChanged, _jobs.DirtyStateChanged, _categories.DirtyStateChanged, _tags.DirtyStateChanged
            MarkDirty()
        End Sub
        ''' <summary>
        ''' Runs on the base's EntityMarkedNew event. Reading Jobs can trigger its lazy load before
        ''' each job is marked new; the other collections are left as they are.
        ''' </summary>
        Private Sub SetNew() Handles MyBase.EntityMarkedNew
            'propagate
            For Each j As Job In Jobs
                j.MarkNew()
            Next
        End Sub
    End Class

End Namespace
