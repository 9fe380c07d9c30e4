Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Query
Imports MelraLin.UI.Components.Controls.Tables
Imports MelraLin.UI.Components.UserControls.Search

Namespace Forms.Search

    ''' <summary>Picks a contact by (part of) its names.</summary>
    Public Class FrmContactSearch
        Inherits FrmEntitySearch(Of Contact)

        ''' <summary>
        ''' The field holds the concrete control type so GetCriteria can call GetCritirea; the base
        ''' class keeps the same control only as a Control.
        ''' </summary>
        Private ReadOnly _criteria As ContactSearchControl

        Public Sub New()
            ' The control is created once here and passed to the private constructor. The same
            ' instance is therefore both placed on the form by the base and read by GetCriteria.
            Me.New(New ContactSearchControl())
        End Sub

        Private Sub New(ByVal criteria As ContactSearchControl)
            ' These columns follow the image column the base adds first, each 175 wide. The
            ' ContactTable instance becomes the form's hit table.
            MyBase.New(criteria, New ContactTable(), {EntityColumns.Contact_FullName, EntityColumns.Contact_Phone, EntityColumns.Contact_Address_City})
            ' _criteria is assigned only after MyBase.New returns. The base constructor only wires
            ' Search to the button, so no criteria are read before this assignment.
            _criteria = criteria
        End Sub

        Protected Overrides Function GetCriteria() As IList(Of Critirea)
            ' The criteria are read anew on each Search, so they reflect what the control holds
            ' when the search button is clicked.
            Return _criteria.GetCritirea()
        End Function

        Protected Overrides Function Find(ByVal criteria As IList(Of Critirea)) As IEnumerable(Of Contact)
            ' A new manager is made per search. The base sets the result as the table's Entities
            ' and then loads it.
            Return New ContactManager().GetContacts(criteria)
        End Function
    End Class

    ''' <summary>Picks a company by (part of) its name or branche.</summary>
    Public Class FrmCompanySearch
        Inherits FrmEntitySearch(Of Company)

        Private ReadOnly _criteria As CompanySearchControl

        Public Sub New()
            Me.New(New CompanySearchControl())
        End Sub

        Private Sub New(ByVal criteria As CompanySearchControl)
            ' The hits show name, branche and city next to the company image.
            MyBase.New(criteria, New CompanyTable(), {EntityColumns.Company_Name, EntityColumns.Company_Branche, EntityColumns.Company_Address_City})
            _criteria = criteria
        End Sub

        Protected Overrides Function GetCriteria() As IList(Of Critirea)
            ' The criteria are taken from the company search control each time Search runs.
            Return _criteria.GetCritirea()
        End Function

        Protected Overrides Function Find(ByVal criteria As IList(Of Critirea)) As IEnumerable(Of Company)
            Return New CompanyManager().GetCompanies(criteria)
        End Function
    End Class

    ''' <summary>Picks an e-mail address by (part of) its address or description.</summary>
    Public Class FrmEmailSearch
        Inherits FrmEntitySearch(Of Email)

        Private ReadOnly _criteria As EmailSearchControl

        Public Sub New()
            Me.New(New EmailSearchControl())
        End Sub

        Private Sub New(ByVal criteria As EmailSearchControl)
            ' Only two text columns are shown, the address and its description.
            MyBase.New(criteria, New EmailTable(), {EntityColumns.Email_Address, EntityColumns.Email_Description})
            _criteria = criteria
        End Sub

        Protected Overrides Function GetCriteria() As IList(Of Critirea)
            Return _criteria.GetCritirea()
        End Function

        Protected Overrides Function Find(ByVal criteria As IList(Of Critirea)) As IEnumerable(Of Email)
            ' The e-mails matching all criteria come from a fresh EmailManager on each search.
            Return New EmailManager().GetEmails(criteria)
        End Function
    End Class

    ''' <summary>Picks an address by (parts of) its fields.</summary>
    Public Class FrmAddressSearch
        Inherits FrmEntitySearch(Of Address)

        Private ReadOnly _criteria As AddressSearchControl

        Public Sub New()
            Me.New(New AddressSearchControl())
        End Sub

        Private Sub New(ByVal criteria As AddressSearchControl)
            ' All five address parts get their own column, so similar addresses can be told apart.
            MyBase.New(criteria, New AddressTable(), {EntityColumns.Address_Street, EntityColumns.Address_Number, EntityColumns.Address_Postal, EntityColumns.Address_City, EntityColumns.Address_Country})
            _criteria = criteria
        End Sub

        Protected Overrides Function GetCriteria() As IList(Of Critirea)
            Return _criteria.GetCritirea()
        End Function

        Protected Overrides Function Find(ByVal criteria As IList(Of Critirea)) As IEnumerable(Of Address)
            ' The returned addresses replace the table's previous hits when Search loads them.
            Return New AddressManager().GetAddresses(criteria)
        End Function
    End Class

End Namespace
