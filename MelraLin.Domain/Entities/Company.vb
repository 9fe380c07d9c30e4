' Holds a company record whose scalar fields are set through properties that filter each string
' value and raise a change notification, and whose addresses, emails, categories, tags and
' employees live in entity collections. Those collections come from one of two constructors: the
' parameterless one creates them empty at once, while the other takes Lazy providers and loads
' each collection the first time its property is read. Every collection is wired to SetDirty, so a
' dirty-state change inside any of them marks the company dirty. When the base class marks the
' company new, the same mark is passed to each employee.
Imports MelraLin.Domain.Validate
Imports MelraLin.Domain.Exceptions
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Helpers
Imports MelraLin.Domain.Interfaces

Namespace Entities

    <Serializable()>
    Public Class Company
        Inherits EntityBase
        Implements IAddressable, IEmailable, ICommentable, ICategorizable, IEmployeeable, ITagable

        ''' <summary>
        ''' These fields are Friend, so code anywhere in the assembly can write them directly; doing
        ''' so skips the setter's HelperValidator filtering and the property-change notification.
        ''' </summary>
        Friend _name As String
        Friend _branche As String
        Friend _Description As String
        Friend _comment As String
        Friend _fax As String
        Friend _isFavorite As Boolean
        Friend _website As String
        Friend _phone As String

        ''' <summary>
        ''' Default address and email are plain references; nothing in this class checks that they
        ''' are members of the Addresses or Emails collections.
        ''' </summary>
        Friend _defaultAddress As Address
        Friend _defaultEmail As Email

        ''' <summary>
        ''' Declared WithEvents so that the Handles clause on SetDirty follows whichever instance
        ''' the field holds. Assigning a collection later, as the lazy getters do, moves the handler
        ''' onto the new instance.
        ''' </summary>
        Friend WithEvents _addresses As IEntityCollection(Of Address)
        Friend WithEvents _emails As IEntityCollection(Of Email)
        Friend WithEvents _categories As IEntityCollection(Of Category)
        Friend WithEvents _employees As IEntityCollection(Of Employee)
        Friend WithEvents _tags As IEntityCollection(Of Tag)

        ''' <summary>
        ''' Only the provider constructor sets these, and a getter consults its provider only while
        ''' the matching collection field is still Nothing.
        ''' </summary>
        Private myAddressProvider As Lazy(Of IEntityCollection(Of Address))
        Private myEmailProvider As Lazy(Of IEntityCollection(Of Email))
        Private myCategoryProvider As Lazy(Of IEntityCollection(Of Category))
        Private myTagProvider As Lazy(Of IEntityCollection(Of Tag))
        Private myEmployeeProvider As Lazy(Of IEntityCollection(Of Employee))

        ''' <summary>
        ''' Eager path: all five collections exist at once and the providers stay Nothing, so each
        ''' getter simply returns the collection created here.
        ''' </summary>
        Public Sub New()
            _addresses = New EntityCollection(Of Address)
            _emails = New EntityCollection(Of Email)
            _categories = New EntityCollection(Of Category)
            _tags = New EntityCollection(Of Tag)
            _employees = New EntityCollection(Of Employee)
        End Sub
        ''' <summary>
        ''' Lazy path: the collection fields are left Nothing until a getter first reads them. If a
        ''' provider passed here is Nothing, the matching getter keeps returning Nothing.
        ''' </summary>
        Public Sub New(ByVal addressProvider As Lazy(Of IEntityCollection(Of Address)),
                        ByVal emailProvider As Lazy(Of IEntityCollection(Of Email)),
                        ByVal categoryProvider As Lazy(Of IEntityCollection(Of Category)),
                        ByVal tagProvider As Lazy(Of IEntityCollection(Of Tag)),
                       ByVal employeeProvider As Lazy(Of IEntityCollection(Of Employee)))
            myAddressProvider = addressProvider
            myEmailProvider = emailProvider
            myCategoryProvider = categoryProvider
            myTagProvider = tagProvider
            myEmployeeProvider = employeeProvider
        End Sub

        Public Property Branche As String
            Get
                Return _branche
            End Get
            Set(ByVal value As String)
                ' Every string setter in this class follows the same pattern:
                ' HelperValidator.FilterAndTrimIsNullOrEmpty processes the value, the result is
                ' stored, and the change is announced under the property's name. That name string
                ' must match the property name exactly for listeners that bind by name.
                _branche = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Branche")
            End Set
        End Property
        Public Property DefaultAddress As Address Implements IAddressable.DefaultAddress
            Get
                Return _defaultAddress
            End Get
            Set(value As Address)
                _defaultAddress = value
                OnPropertyChanged("DefaultAddress")
            End Set
        End Property
        Public Property DefaultEmail As Email Implements IEmailable.DefaultEmail
            Get
                Return _defaultEmail
            End Get
            Set(value As Email)
                _defaultEmail = value
                OnPropertyChanged("DefaultEmail")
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
        Public Property Description As String
            Get
                Return _Description
            End Get
            Set(ByVal value As String)
                _Description = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Description")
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
        Public Property IsFavorite As Boolean
            Get
                Return _isFavorite
            End Get
            Set(ByVal value As Boolean)
                ' Stored as given; booleans skip the string filter but still raise the
                ' notification.
                _isFavorite = value
                OnPropertyChanged("IsFavorite")
            End Set
        End Property
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Name")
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

        Public Property Website As String
            Get
                Return _website
            End Get
            Set(ByVal value As String)
                _website = HelperValidator.FilterAndTrimIsNullOrEmpty(value)
                OnPropertyChanged("Website")
            End Set
        End Property
        Public ReadOnly Property Addresses As IEntityCollection(Of Address) Implements IAddressable.Addresses
            Get
                ' The first read pulls Lazy.Value and caches it in the WithEvents field, which
                ' attaches SetDirty to it. Later reads see a non-null field and never touch the
                ' provider again. The other four collection getters work the same way.
                If _addresses Is Nothing AndAlso myAddressProvider IsNot Nothing Then
                    _addresses = myAddressProvider.Value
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
        Public ReadOnly Property Employees As IEntityCollection(Of Employee) Implements IEmployeeable.Employees
            Get
                If _employees Is Nothing AndAlso myEmployeeProvider IsNot Nothing Then
                    _employees = myEmployeeProvider.Value
                End If
                Return _employees
            End Get
        End Property

        ''' <summary>
        ''' Returns Name as stored, so a company whose name was never set yields Nothing.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Name
        End Function
        ''' <summary>
        ''' One handler serves all five collections: a dirty-state change in any of them marks the
        ''' company dirty through MarkDirty. Collections that have not been loaded yet raise
        ''' nothing.
        ''' </summary>
        Private Sub SetDirty() Handles _addresses.DirtyStateChanged, _
            _emails.DirtyStateChanged, _employees.DirtyStateChanged, _categories.DirtyStateChanged, _tags.DirtyStateChanged
            MarkDirty()
        End Sub
        ''' <summary>
        ''' Runs when the base raises EntityMarkedNew. Reading Employees here can trigger the lazy
        ''' load of the employee collection before each employee is marked new. Addresses, emails,
        ''' categories and tags are left as they are.
        ''' </summary>
        Private Sub SetNew() Handles MyBase.EntityMarkedNew
            'propagate
            For Each e As Employee In Employees
                e.MarkNew()
            Next
        End Sub
    End Class

End Namespace
