' Builds the catalogue of Contact export fields for a form whose base class links check boxes to
' field lists. InitializeFields first creates the designer controls and then creates eight empty
' lists. It registers each list against its check box, fills the lists with lambdas that read a
' Contact, and passes their entries to combinedFields in a fixed group order. Fields that reach
' through DefaultAddress, DefaultEmail or DefaultJob carry a Validator lambda that tests each
' reference on that path for Nothing. The dictionary keeps the same list objects that are filled
' here.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Components
Imports MelraLin.UI.Common.Extensions
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Export.Excel.Processors

Namespace Forms
Public Partial Class FrmFieldsContact

    ''' <summary>
    ''' There is one list per group of fields. Every selector takes a whole Contact, even when the
    ''' group reads a nested object, so all groups share one element type and can be merged into
    ''' combinedFields.
    ''' </summary>
    Private contactFields As List(Of ExportField(Of Contact))
    Private contactAddressFields As List(Of ExportField(Of Contact))
    Private contactEmailFields As List(Of ExportField(Of Contact))
    Private contactJobFields As List(Of ExportField(Of Contact))
    Private contactJobEmailFields As List(Of ExportField(Of Contact))
    Private contactJobCompanyEmailFields As List(Of ExportField(Of Contact))
    Private contactJobCompanyAddressFields As List(Of ExportField(Of Contact))
    Private contactJobCompanyFields As List(Of ExportField(Of Contact))

    ''' <summary>
    ''' InitializeComponent must run first because it creates the Chk controls used as dictionary
    ''' keys. Any call to them before that would pass Nothing as keys.
    ''' </summary>
    Friend Overrides Sub InitializeFields()
        InitializeComponent()

        contactFields = New List(Of ExportField(Of Contact))
        contactAddressFields = New List(Of ExportField(Of Contact))
        contactEmailFields = New List(Of ExportField(Of Contact))
        contactJobFields = New List(Of ExportField(Of Contact))
        contactJobEmailFields = New List(Of ExportField(Of Contact))
        contactJobCompanyEmailFields = New List(Of ExportField(Of Contact))
        contactJobCompanyAddressFields = New List(Of ExportField(Of Contact))
        contactJobCompanyFields = New List(Of ExportField(Of Contact))


        ' Each list is registered while still empty and filled afterwards. Because a List is a
        ' reference type, the entry stored under each check box sees the fields added below.
        checkboxFieldListDict.Add(ChkContact, contactFields)
        checkboxFieldListDict.Add(ChkContactAddress, contactAddressFields)
        checkboxFieldListDict.Add(ChkContactEmail, contactEmailFields)
        checkboxFieldListDict.Add(ChkContactJob, contactJobFields)
        checkboxFieldListDict.Add(ChkContactJobEmail, contactJobEmailFields)
        checkboxFieldListDict.Add(ChkContactJobCompany, contactJobCompanyFields)
        checkboxFieldListDict.Add(ChkContactJobCompanyEmail, contactJobCompanyEmailFields)
        checkboxFieldListDict.Add(ChkContactJobCompanyAddress, contactJobCompanyAddressFields)

        ' A field with a single lambda reads the property as it is. This group has no validators
        ' because every selector reads straight off the Contact, with no nested reference that
        ' could be Nothing.
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.FullName))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.Firstname))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.Middlename))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.Lastname))
        ' The second lambda supplies the text actually produced for the field. Here it comes from
        ' GetInitials() rather than from the Initials property that the first lambda names, so the
        ' two may differ.
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.Initials, Function(x) x.GetInitials()))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.Title))
        ' Dates and age are turned into text by extension methods from the shared helpers instead
        ' of being read directly. Each formatted field pairs the property with its own conversion.
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.BirthDate, Function(x) x.BirthDate.ToShortDateStringExceptNoDate()))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.Age, Function(x) x.Age.ToStringExceptZero()))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.Anniversary, Function(x) x.Anniversary.ToShortDateStringExceptNoDate()))
        ' Gender goes through EnumHelper's localized display string rather than the raw enum
        ' value.
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.Gender, Function(x) EnumHelper.GetLocalizedEnumDisplayString(x.Gender)))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.Nationality))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.BirthPlace))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.BirthCountry))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.BankAccount))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.Phone))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.Mobile))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.Fax))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.IM))
        contactFields.Add(New ExportField(Of Contact)(Function(x) x.Website))

        ' Each default-address selector dereferences DefaultAddress, so its validator tests that
        ' one reference. The condition is repeated on every field because each ExportField carries
        ' its own Validator.
        contactAddressFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultAddress.Street) With {.Validator = Function(x) x.DefaultAddress IsNot Nothing})
        contactAddressFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultAddress.Number) With {.Validator = Function(x) x.DefaultAddress IsNot Nothing})
        contactAddressFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultAddress.Postal) With {.Validator = Function(x) x.DefaultAddress IsNot Nothing})
        contactAddressFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultAddress.City) With {.Validator = Function(x) x.DefaultAddress IsNot Nothing})
        contactAddressFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultAddress.Region) With {.Validator = Function(x) x.DefaultAddress IsNot Nothing})
        contactAddressFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultAddress.Country) With {.Validator = Function(x) x.DefaultAddress IsNot Nothing})
        contactAddressFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultAddress.PostOffice) With {.Validator = Function(x) x.DefaultAddress IsNot Nothing})

        ' The company address path has three links: DefaultJob, Company and DefaultAddress. The
        ' validator tests them in that order with AndAlso, so a missing link stops the check
        ' before the next one is read. For example, a contact with a job but no company makes the
        ' first test True and the second False, so the whole condition is False without reading
        ' DefaultAddress.
        contactJobCompanyAddressFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.DefaultAddress.Street) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing AndAlso x.DefaultJob.Company.DefaultAddress IsNot Nothing})
        contactJobCompanyAddressFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.DefaultAddress.Number) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing AndAlso x.DefaultJob.Company.DefaultAddress IsNot Nothing})
        contactJobCompanyAddressFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.DefaultAddress.Postal) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing AndAlso x.DefaultJob.Company.DefaultAddress IsNot Nothing})
        contactJobCompanyAddressFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.DefaultAddress.City) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing AndAlso x.DefaultJob.Company.DefaultAddress IsNot Nothing})
        contactJobCompanyAddressFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.DefaultAddress.Region) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing AndAlso x.DefaultJob.Company.DefaultAddress IsNot Nothing})
        contactJobCompanyAddressFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.DefaultAddress.Country) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing AndAlso x.DefaultJob.Company.DefaultAddress IsNot Nothing})
        contactJobCompanyAddressFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.DefaultAddress.PostOffice) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing AndAlso x.DefaultJob.Company.DefaultAddress IsNot Nothing})

        ' Contact email fields need only DefaultEmail to be present.
        contactEmailFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultEmail.Email) With {.Validator = Function(x) x.DefaultEmail IsNot Nothing})
        contactEmailFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultEmail.Description) With {.Validator = Function(x) x.DefaultEmail IsNot Nothing})

        ' Job email reads DefaultJob.Email, not DefaultEmail, so its validator tests DefaultJob
        ' and then Email. If a selector path changes, keep the validator's checks in step with
        ' every reference that path crosses.
        contactJobEmailFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Email.Email) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Email IsNot Nothing})
        contactJobEmailFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Email.Description) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Email IsNot Nothing})
        ' Company email passes through DefaultJob, Company and DefaultEmail, so all three are
        ' tested before either property is read.
        contactJobCompanyEmailFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.DefaultEmail.Email) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing AndAlso x.DefaultJob.Company.DefaultEmail IsNot Nothing})
        contactJobCompanyEmailFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.DefaultEmail.Description) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing AndAlso x.DefaultJob.Company.DefaultEmail IsNot Nothing})

        ' Company fields stop at Company, so the two checks on DefaultJob and Company cover every
        ' reference these selectors cross.
        contactJobCompanyFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.Name) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing})
        contactJobCompanyFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.Branche) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing})
        contactJobCompanyFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.Description) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing})
        contactJobCompanyFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.Phone) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing})
        contactJobCompanyFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.Fax) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing})
        contactJobCompanyFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Company.Website) With {.Validator = Function(x) x.DefaultJob IsNot Nothing AndAlso x.DefaultJob.Company IsNot Nothing})

        ' Job fields cross only DefaultJob, so that is the single reference their validator tests.
        contactJobFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Title) With {.Validator = Function(x) x.DefaultJob IsNot Nothing})
        contactJobFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Department) With {.Validator = Function(x) x.DefaultJob IsNot Nothing})
        contactJobFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Description) With {.Validator = Function(x) x.DefaultJob IsNot Nothing})
        contactJobFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Phone) With {.Validator = Function(x) x.DefaultJob IsNot Nothing})
        contactJobFields.Add(New ExportField(Of Contact)(Function(x) x.DefaultJob.Mobile) With {.Validator = Function(x) x.DefaultJob IsNot Nothing})

        ' combinedFields receives the groups in this order. It differs from the order the check
        ' boxes were registered in, because company fields come before company address and company
        ' email here.
        combinedFields.AddRange(contactFields)
        combinedFields.AddRange(contactAddressFields)
        combinedFields.AddRange(contactEmailFields)
        combinedFields.AddRange(contactJobFields)
        combinedFields.AddRange(contactJobEmailFields)
        combinedFields.AddRange(contactJobCompanyFields)
        combinedFields.AddRange(contactJobCompanyAddressFields)
        combinedFields.AddRange(contactJobCompanyEmailFields)
    End Sub

End Class
End Namespace
