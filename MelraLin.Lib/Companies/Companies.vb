' Models a company record in memory and hands saving, deleting and lookups to the
' CompanyFunctions, CompanySelections, GroupSelections and ContactSelections modules, all keyed by
' m_Id. A company whose Id is 0 counts as not stored: Exists answers False without querying, so
' Save inserts and keeps the Id that the insert returns, and otherwise updates. Delete resets the
' Id to 0, so a later Save inserts again. The string properties pass their input through
' QueryFunctions.validateStringInput, so blank input is kept as Nothing. CompanyCollection is a
' List of Company that can load entries by Id and reports their Ids in list order.
Imports MelraLin.Lib.Database
Imports MelraLin.Lib.Addresses
Imports MelraLin.Lib.Contacts
Imports MelraLin.Lib.Groups

Namespace Companies

    Public Class Company

#Region "Variables"
        ''' <summary>
        ''' Friend so CompanyCollection.GetIdList can read it directly; getId exposes it read-only,
        ''' so outside this assembly it changes only through Save and Delete.
        ''' </summary>
        Friend m_Id As Integer = 0
        Friend m_Name As String = Nothing
        Friend m_Discription As String = Nothing
        Friend m_Branche As String = Nothing

        Friend m_binding_Occupation As String = Nothing
        Friend m_binding_Department As String = Nothing
        Friend m_binding_Phone As String = Nothing
        Friend m_binding_Email As String = Nothing

        Friend m_IsFavorite As Boolean = False

        ''' <summary>
        ''' A new Address is created with each Company, so callers can set its members without
        ''' assigning one first.
        ''' </summary>
        Public Address As New Address
        Friend m_Telephone As String = Nothing
        Friend m_Email As String = Nothing
        Friend m_Website As String = Nothing
        Friend m_Fax As String = Nothing


#End Region

#Region "Properties"

        Public ReadOnly Property getId() As Integer
            Get
                Return m_Id
            End Get
        End Property

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                ' validateStringInput turns Nothing, "" and whitespace-only text such as "   "
                ' into Nothing, but stores any other text untrimmed, so " Acme " stays " Acme ";
                ' every string setter below behaves the same way.
                m_Name = QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property Discription() As String
            Get
                Return m_Discription
            End Get
            Set(ByVal value As String)
                m_Discription = QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property Branche() As String
            Get
                Return m_Branche
            End Get
            Set(ByVal value As String)
                m_Branche = QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property Telephone() As String
            Get
                Return m_Telephone
            End Get
            Set(ByVal value As String)
                m_Telephone = QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property Email() As String
            Get
                Return m_Email
            End Get
            Set(ByVal value As String)
                m_Email = QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property Website() As String
            Get
                Return m_Website
            End Get
            Set(ByVal value As String)
                m_Website = QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property Fax() As String
            Get
                Return m_Fax
            End Get
            Set(ByVal value As String)
                m_Fax = QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property BindingOccupation() As String
            Get
                Return m_binding_Occupation
            End Get
            Set(ByVal value As String)
                m_binding_Occupation = QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property BindingDepartment() As String
            Get
                Return m_binding_Department
            End Get
            Set(ByVal value As String)
                m_binding_Department = QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property BindingPhone() As String
            Get
                Return m_binding_Phone
            End Get
            Set(ByVal value As String)
                m_binding_Phone = QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property BindingEmail() As String
            Get
                Return m_binding_Email
            End Get
            Set(ByVal value As String)
                m_binding_Email = QueryFunctions.validateStringInput(value)
            End Set
        End Property

        Public Property IsFavorite() As Boolean
            Get
                Return m_IsFavorite
            End Get
            Set(ByVal value As Boolean)
                m_IsFavorite = value
            End Set
        End Property

#End Region

#Region "Methods"

        ''' <summary>
        ''' Returns the Id as it stands after the save; for an insert this is the value saveCompany
        ''' returned, so callers should read the Id from here or from getId after the call.
        ''' </summary>
        Public Function Save() As Integer
            If Exists() = False Then
                m_Id = MelraLin.Lib.Companies.CompanyFunctions.saveCompany(Me, CompanyFunctions.saveTypes.Insert)
            Else
                ' An update also assigns the returned value to m_Id, so whatever saveCompany
                ' returns for an update replaces the current Id.
                m_Id = MelraLin.Lib.Companies.CompanyFunctions.saveCompany(Me, CompanyFunctions.saveTypes.Update)
            End If
            Return m_Id
        End Function

        Public Sub Delete()
            MelraLin.Lib.Companies.CompanyFunctions.deleteCompany(m_Id)
            ' Assigning Nothing to an Integer stores 0, which makes Exists return False from now
            ' on.
            m_Id = Nothing 'Clear old Id
        End Sub

        Public Function Exists() As Boolean
            ' Nothing compared with an Integer means 0, so an unsaved company skips the database
            ' lookup.
            If m_Id = Nothing Then Return False
            Return MelraLin.Lib.Companies.CompanyFunctions.existsCompany(m_Id)
        End Function

        ''' <summary>
        ''' Loads and returns a separate Company instead of updating this instance; callers must use
        ''' the returned object, and they get Nothing when the company is unsaved or no longer
        ''' exists.
        ''' </summary>
        Public Function Refresh() As Company
            If Exists() = False Then Return Nothing
            Return MelraLin.Lib.Companies.CompanySelections.selectCompany(m_Id)
        End Function

        ''' <summary>
        ''' Returns whether this company has any members (only contacts)
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function hasMembers() As Boolean
            ' Evaluates as (count = Nothing) = False, where Nothing means 0, so any nonzero count
            ' gives True; for example, 3 gives (3 = 0) = False, and then False = False is True.
            Return MelraLin.Lib.Companies.CompanySelections.selectCompanyMembersCount(m_Id) = Nothing = False
        End Function

        Public Function getGroups() As GroupCollection
            ' Runs the query with m_Id even when the company is unsaved and its Id is 0, passing
            ' the Companies group type with it.
            Return MelraLin.Lib.Groups.GroupSelections.selectGroupByMember(m_Id, MelraLin.Lib.Groups.GroupFunctions.groupTypes.Companies)
        End Function

        ''' <summary>
        ''' Returns the amount of contacts in which a company is present
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function timesUsed() As Integer
            ' Uses the same query as getMembersCount and hasMembers, so all three agree on the
            ' count.
            Return MelraLin.Lib.Companies.CompanySelections.selectCompanyMembersCount(m_Id)
        End Function

        ''' <summary>
        ''' Returns the amount of contacts in which a company is present
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function getMembersCount() As Integer
            Return MelraLin.Lib.Companies.CompanySelections.selectCompanyMembersCount(m_Id)
        End Function

        ''' <summary>
        ''' Returns a list of all members of this company (only contacts)
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function getMembers() As ContactCollection
            ' Runs a new query on every call; nothing is cached on the Company.
            Return MelraLin.Lib.Contacts.ContactSelections.selectContactsByCompany(m_Id)
        End Function

#End Region

    End Class

    Public Class CompanyCollection
        Inherits List(Of MelraLin.Lib.Companies.Company)


        ''' <summary>
        ''' Add a company 
        ''' </summary>
        ''' <param name="companyId">Id of the company</param>
        ''' <remarks></remarks>
        Public Overloads Sub Add(ByVal companyId As Integer)
            ' The argument here is a Company, so this Add resolves to the inherited List.Add and
            ' not back to this overload; each call loads the company from the database.
            Me.Add(MelraLin.Lib.Companies.CompanySelections.selectCompany(companyId))
        End Sub


        ''' <summary>
        ''' Returns a list of the companies' Ids
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetIdList() As List(Of Integer)
            Dim l As New List(Of Integer)

            For Each c As Company In Me
                ' Ids come out in list order, one per entry, with duplicates kept; an entry
                ' removed through Delete contributes 0.
                l.Add(c.m_Id)
            Next

            Return l
        End Function

    End Class

End Namespace
