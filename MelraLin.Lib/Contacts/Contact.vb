' Holds one contact in memory and moves it to and from the database through ContactFunctions and
' the selection classes. Every string setter passes its value through
' QueryFunctions.validateStringInput and stores the result in a Friend field, and
' ContactFunctions.saveContact reads those fields directly. Save picks insert or update by calling
' Exists, stamps LastEdited and keeps the id the database returns. That id is 0 before the first
' save and goes back to 0 after Delete. Companies are loaded once on first read, while the
' picture, the groups and Refresh query the database on every call.
Imports MelraLin.Lib.Addresses
Imports MelraLin.Lib.Groups
Imports MelraLin.Lib.Companies
Imports MelraLin.Lib.Pictures
Namespace Contacts
Public Class Contact
    Public Enum Telephones
        Home
        Mobile
        Telephone3
    End Enum
    Public Enum Sexes
        N_A
        Male
        Female
    End Enum
#Region "Declarations"
    ''' <summary>
    ''' 0 means the contact is not stored yet; Exists then returns False without a query, so Save
    ''' inserts.
    ''' </summary>
    Friend m_ID As Integer = 0

    Friend m_Firstname As String = Nothing
    Friend m_Middlename As String = Nothing
    Friend m_Lastname As String = Nothing
    Friend m_Initials_Manual As String = Nothing
    Friend m_Title As String = Nothing
    Friend m_Sex As Sexes = Sexes.N_A
    Friend m_Nationality As String = Nothing
    ''' <summary>
    ''' Nothing here is Date's default value (1 January of year 1), which Birddate, getAge,
    ''' getAnniversaryDate and saveContact all treat as no birth date.
    ''' </summary>
    Friend m_Birddate As Date = Nothing
    Friend m_Birdcountry As String = Nothing
    Friend m_Birdplace As String = Nothing
    Friend m_IsOnBirddayCalender As Boolean = False
    Friend m_IsFavorite As Boolean = False

    Public Address As New Address

    Friend m_Telephone1 As String = Nothing
    Friend m_Telephone2 As String = Nothing
    Friend m_Telephone3 As String = Nothing
    Friend m_Email As String = Nothing
    Friend m_Fax As String = Nothing
    Friend m_Website As String = Nothing

    Friend m_WorkFunction As String = Nothing
    Friend m_WorkDescription As String = Nothing
    ''' <summary>
    ''' Nothing means not loaded yet; the WorkCompanies getter fills this on its first read.
    ''' </summary>
    Friend m_Companies As CompanyCollection = Nothing

    ''' <summary>
    ''' 0 means no picture, and getPicture then returns Nothing without a lookup.
    ''' </summary>
    Friend m_PictureId As Integer = 0

    Friend m_Comments As String = Nothing
    Friend m_LastEdited As Date = Nothing


#End Region
#Region "Constructors"
    Public Sub New()
        m_ID = 0
        RaiseEvent ContactCreated(Me)
    End Sub
#End Region
#Region "Events"
    Public Event ContactCreated(sender As Contact)
    Public Event ContactSaved(sender As Contact, saveType As ContactFunctions.saveTypes)
    Public Event ContactDeleted(sender As Contact)
#End Region
#Region "Properties"
    ReadOnly Property getId As Integer
        Get
            Return m_ID
        End Get
    End Property
    Public Property Firstname() As String
        Get
            Return m_Firstname
        End Get
        Set(value As String)
            m_Firstname = QueryFunctions.validateStringInput(value)
        End Set
    End Property
    Public Property Middlename() As String
        Get
            Return m_Middlename
        End Get
        Set(value As String)
            m_Middlename = QueryFunctions.validateStringInput(value)
        End Set
    End Property
    Property Lastname() As String
        Get
            Return m_Lastname
        End Get
        Set(value As String)
            m_Lastname = QueryFunctions.validateStringInput(value)
        End Set
    End Property
    Property InitialsManual() As String
        Get
            Return m_Initials_Manual
        End Get
        Set(value As String)
            m_Initials_Manual = QueryFunctions.validateStringInput(value)
        End Set
    End Property
    Public Property Title() As String
        Get
            Return m_Title
        End Get
        Set(value As String)
            m_Title = QueryFunctions.validateStringInput(value)
        End Set
    End Property
    Public Property Nationality() As String
        Get
            Return m_Nationality
        End Get
        Set(value As String)
            m_Nationality = QueryFunctions.validateStringInput(value)
        End Set
    End Property
    Public Property Birddate() As Date
        Get
            Return m_Birddate
        End Get
        Set(value As Date)
            ' Comparing with Nothing tests for Date's default value, so assigning Nothing clears
            ' the date. Any other year below 1000 throws: 0999-05-01 is refused, while 1000-01-01
            ' is stored.
            If value <> Nothing Then
                If value.Year < 1000 Then
                    Throw New Exception("Year not valid, below 1000")
                Else
                    m_Birddate = value
                End If
            Else
                m_Birddate = Nothing
            End If
        End Set
    End Property
    Public Property Birdcountry() As String
        Get
            Return m_Birdcountry
        End Get
        Set(value As String)
            m_Birdcountry = QueryFunctions.validateStringInput(value)
        End Set
    End Property
    Public Property Birdplace() As String
        Get
            Return m_Birdplace
        End Get
        Set(value As String)
            m_Birdplace = QueryFunctions.validateStringInput(value)
        End Set
    End Property

    Public Property Sex() As Sexes
        Get
            Return m_Sex
        End Get
        Set(value As Sexes)
            m_Sex = value
        End Set
    End Property
    Public Property IsOnBirddayCalender() As Boolean
        Get
            Return m_IsOnBirddayCalender
        End Get
        Set(value As Boolean)
            m_IsOnBirddayCalender = value
        End Set
    End Property
    Public Property IsFavorite() As Boolean
        Get
            Return m_IsFavorite
        End Get
        Set(value As Boolean)
            m_IsFavorite = value
        End Set
    End Property

    ''' <summary>
    ''' As the default property, a contact can be indexed directly. For example,
    ''' c(Telephones.Mobile) reads m_Telephone2, and Home, Mobile and Telephone3 map to fields 1, 2
    ''' and 3. An integer cast to the enum outside 0 to 2 reaches Case Else and throws.
    ''' </summary>
    Default Public Property Telephone(n As Telephones) As String
        Get
            Select Case n
                Case Telephones.Home
                    Return m_Telephone1
                Case Telephones.Mobile
                    Return m_Telephone2
                Case Telephones.Telephone3
                    Return m_Telephone3
                Case Else
                    Throw New Exception("No valid telephone given")
            End Select
        End Get
        Set(value As String)
            Select Case n
                Case Telephones.Home
                    m_Telephone1 = QueryFunctions.validateStringInput(value)
                Case Telephones.Mobile
                    m_Telephone2 = QueryFunctions.validateStringInput(value)
                Case Telephones.Telephone3
                    m_Telephone3 = QueryFunctions.validateStringInput(value)
                Case Else
                    Throw New Exception("No valid telephone given")
            End Select
        End Set
    End Property
    Property Email() As String
        Get
            Return m_Email
        End Get
        Set(value As String)
            m_Email = QueryFunctions.validateStringInput(value)
        End Set
    End Property
    Property Fax() As String
        Get
            Return m_Fax
        End Get
        Set(value As String)
            m_Fax = QueryFunctions.validateStringInput(value)
        End Set
    End Property
    Property Website() As String
        Get
            Return m_Website
        End Get
        Set(value As String)
            m_Website = QueryFunctions.validateStringInput(value)
        End Set
    End Property

    Property WorkCompanies() As CompanyCollection
        Get
            ' The database is queried only while the field is Nothing. Assigning Nothing through
            ' the setter therefore makes the next read load the companies again.
            If m_Companies Is Nothing Then
                m_Companies = CompanySelections.selectCompaniesByContact(Me)
            End If
            Return m_Companies
        End Get
        Set(value As CompanyCollection)
            m_Companies = value
        End Set
    End Property
    Property WorkFunction() As String
        Get
            Return m_WorkFunction
        End Get
        Set(value As String)
            m_WorkFunction = QueryFunctions.validateStringInput(value)
        End Set
    End Property
    Property WorkDiscription() As String
        Get
            Return m_WorkDescription
        End Get
        Set(value As String)
            m_WorkDescription = QueryFunctions.validateStringInput(value)
        End Set
    End Property

    Property PictureId As Integer
        Get
            Return m_PictureId
        End Get
        Set(value As Integer)
            m_PictureId = value
        End Set
    End Property
    ReadOnly Property getPicture() As Picture
        Get
            ' This getter holds no cache, so each read with a nonzero id runs a new picture query.
            If m_PictureId = 0 Then
                Return Nothing
            End If
            Return PictureSelections.selectPicture(m_PictureId)
        End Get
    End Property
    Property Comments As String
        Get
            Return m_Comments
        End Get
        Set(value As String)
            m_Comments = QueryFunctions.validateStringInput(value)
        End Set
    End Property

    ReadOnly Property LastEdited As Date
        Get
            Return m_LastEdited
        End Get
    End Property

#End Region
#Region "Public Functions"
    Function Save() As Integer
        ' The stamp is set before saveContact runs because saveContact writes m_LastEdited into
        ' the row.
        m_LastEdited = Date.Now
        ' Exists is False both for id 0 and for an id whose row is gone from the table. In the
        ' second case the contact is inserted again and m_ID takes the new id.
        If Not Exists() Then
            m_ID = ContactFunctions.saveContact(Me, ContactFunctions.saveTypes.Insert)
            RaiseEvent ContactSaved(Me, ContactFunctions.saveTypes.Insert)
        Else
            m_ID = ContactFunctions.saveContact(Me, ContactFunctions.saveTypes.Update)
            RaiseEvent ContactSaved(Me, ContactFunctions.saveTypes.Update)
        End If
        Return m_ID
    End Function

    Sub Delete()
        ' deleteContact also removes this id's group bindings of type 0 and its company bindings.
        ' Resetting m_ID to 0 afterwards makes a later Save insert a new row.
        ContactFunctions.deleteContact(m_ID)

        m_ID = 0
        RaiseEvent ContactDeleted(Me)
    End Sub

    Function Exists() As Boolean
        If m_ID = 0 Then
            Return False
        Else
            ' The count query decides the result, so a nonzero id with no matching row gives
            ' False.
            Return ContactFunctions.existsContact(m_ID)
        End If
    End Function

    Function Refresh() As Contact
        ' A new object is loaded and returned; this instance and any unsaved changes on it stay as
        ' they are, so callers must use the returned contact.
        If Not Exists() Then
            Return Nothing
        Else
            Return ContactSelections.selectContact(m_ID)
        End If
    End Function

    Function getGroups() As GroupCollection
        ' The group query uses m_ID as it stands, so an unsaved contact is looked up with id 0.
        Return GroupSelections.selectGroupByMember(m_ID, GroupFunctions.groupTypes.Contacts)
    End Function
    Function getFullName() As String
        Return ContactFunctions.getFullName(m_Firstname, m_Middlename, m_Lastname)
    End Function
    Function getInitials() As String
        ' String comparison with Nothing is also true for "", so empty manual initials fall back
        ' to derived ones. For example, firstname "anna maria" gives "A.M.".
        If m_Initials_Manual = Nothing Then
            Return ContactFunctions.getInitials(m_Firstname)
        Else
            Return m_Initials_Manual
        End If
    End Function
    Function getAge() As Integer
        ' getAge returns 0 when the birth date is Date's default value. Otherwise it subtracts one
        ' year if this year's birthday has not come yet.
        Return ContactFunctions.getAge(m_Birddate)
    End Function

    Function getAnniversaryDate() As Date
        ' The result always falls in the current year, even when that day has already passed.
        If m_Birddate = Nothing Then Return Nothing
        Dim d As Date = Now
        ' The Min handles a birth day that the month lacks this year. For 2000-02-29 in a year
        ' where February has 28 days, the anniversary is 28 February.
        Dim anniversaryDay As Integer = Math.Min(m_Birddate.Day, Date.DaysInMonth(d.Year, m_Birddate.Month))
        Return New Date(d.Year, m_Birddate.Month, anniversaryDay)
    End Function
    Public Overrides Function ToString() As String
        ' ContactFunctions.getFullName returns Nothing when first, middle and last name are all
        ' Nothing, so ToString can return Nothing too.
        Return getFullName()
    End Function
#End Region


End Class
End Namespace
