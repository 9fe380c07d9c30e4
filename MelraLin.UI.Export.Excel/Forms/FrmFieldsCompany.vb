' Defines the Company export fields for the field-selection form in three groups (company data,
' default address, default email), each tied to one quick-selection checkbox. Each field reads one
' value from a Company, and the address and email fields also carry a validator that tests whether
' the default address or email exists. The groups are appended to combinedFields in that order,
' which fixes the order of rows in the list view.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Export.Excel.Processors

Namespace Forms
Public Class FrmFieldsCompany

    ''' <summary>
    ''' The three lists go into checkboxFieldListDict before they are filled; the dictionary holds
    ''' references to them, so the later Add calls show up through it.
    ''' </summary>
    Private companyFields As List(Of ExportField(Of Company))
    Private companyAddressFields As List(Of ExportField(Of Company))
    Private companyEmailFields As List(Of ExportField(Of Company))

    Friend Overloads Overrides Sub InitializeFields()
        InitializeComponent()

        companyFields = New List(Of ExportField(Of Company))
        companyAddressFields = New List(Of ExportField(Of Company))
        companyEmailFields = New List(Of ExportField(Of Company))

        ' Dictionary.Add rejects a duplicate key, so this method must run only once per form.
        checkboxFieldListDict.Add(ChkCompany, companyFields)
        checkboxFieldListDict.Add(ChkCompanyAddress, companyAddressFields)
        checkboxFieldListDict.Add(ChkCompanyEmail, companyEmailFields)

        ' Company
        companyFields.Add(New ExportField(Of Company)(Function(x) x.Name))
        companyFields.Add(New ExportField(Of Company)(Function(x) x.Branche))
        companyFields.Add(New ExportField(Of Company)(Function(x) x.Description))
        companyFields.Add(New ExportField(Of Company)(Function(x) x.Phone))
        companyFields.Add(New ExportField(Of Company)(Function(x) x.Fax))
        companyFields.Add(New ExportField(Of Company)(Function(x) x.Website))
        ' Address fields
        ' The validator is used to not export these fields in multiple rows when we only export without addresses
        ' because this would confuse the excel import procedures
        Dim addressValidator As Func(Of Company, Boolean) = Function(x) x.DefaultAddress IsNot Nothing
        ' All seven address fields share the one addressValidator delegate.
        companyAddressFields.Add(New ExportField(Of Company)(Function(x) x.DefaultAddress.Street) With {.Validator = addressValidator})
        companyAddressFields.Add(New ExportField(Of Company)(Function(x) x.DefaultAddress.Number) With {.Validator = addressValidator})
        companyAddressFields.Add(New ExportField(Of Company)(Function(x) x.DefaultAddress.Postal) With {.Validator = addressValidator})
        companyAddressFields.Add(New ExportField(Of Company)(Function(x) x.DefaultAddress.City) With {.Validator = addressValidator})
        companyAddressFields.Add(New ExportField(Of Company)(Function(x) x.DefaultAddress.Region) With {.Validator = addressValidator})
        companyAddressFields.Add(New ExportField(Of Company)(Function(x) x.DefaultAddress.Country) With {.Validator = addressValidator})
        companyAddressFields.Add(New ExportField(Of Company)(Function(x) x.DefaultAddress.PostOffice) With {.Validator = addressValidator})
        ' Email fields
        ' The validator is used to not export these fields in multiple rows when we only export without email
        ' because this would confuse the excel import procedures
        Dim emailValidator As Func(Of Company, Boolean) = Function(x) x.DefaultEmail IsNot Nothing
        ' Both email fields read DefaultEmail, the same object that emailValidator tests.
        companyEmailFields.Add(New ExportField(Of Company)(Function(x) x.DefaultEmail.Email) With {.Validator = emailValidator})
        companyEmailFields.Add(New ExportField(Of Company)(Function(x) x.DefaultEmail.Description) With {.Validator = emailValidator})

        ' Group order here becomes the list order: company fields, then address, then email.
        combinedFields.AddRange(companyFields)
        combinedFields.AddRange(companyAddressFields)
        combinedFields.AddRange(companyEmailFields)
    End Sub
End Class

''' <summary>
''' Closes the generic form over Company without adding any members.
''' </summary>
Public Class FrmFieldsCompanyNonVisual
    Inherits FrmFields(Of Company)
End Class
End Namespace
