Imports MelraLin.Domain.Enums

Namespace Helpers
    ''' <summary>
    ''' Translates a list column to the entity path that the query objects sort and filter on, e.g.
    ''' "Lastname", "DefaultAddress.City", "DefaultJob.Company.Name".
    ''' </summary>
    Public Class HelperColumn

        ''' <summary>
        ''' Created on the first GetInstance call and reused afterwards, so the map is built once.
        ''' </summary>
        Private Shared _instance As HelperColumn
        Private ReadOnly _map As New Dictionary(Of EntityColumns, String)

        Private Sub New()
            ' Position i in each array maps to the enum value first + i. This relies on the enum
            ' members of each block being consecutive and in this order. A Nothing entry leaves
            ' that column unmapped, as with email position 3.
            Dim address As String() = {"Id", "Street", "Number", "Postal", "City", "Region", "Country", "PostOffice", "AdditionalInfo", "TimesUsed"}
            Dim email As String() = {"Id", "Email", "Description", Nothing, "TimesUsed"}
            Dim company As String() = {"Id", "Branche", "Name", "Phone", "Fax", "Website"}
            Dim job As String() = {"Id", "Department", "Title", "Description", "Phone", "Mobile"}

            ' The Contact_FullName override that follows must stay after this call, because a
            ' later assignment to the same key replaces the earlier one.
            Add(EntityColumns.Contact_Id, "Id", "FullName", "Firstname", "Middlename", "Lastname", "Title", "Initials", "BirthDate", "Age", "BirthPlace",
                "BirthCountry", "NIN", "Phone", "Mobile", "Website", "IM", "Anniversary", "BankAccount", "Gender")
            ' The full name sorts on the last name (and then the first name).
            _map(EntityColumns.Contact_FullName) = "Lastname"
            Add(EntityColumns.Contact_Has_Comments, "Comment", "Picture", "DefaultAddress", "DefaultEmail", "IsFavorite", "Gender")
            ' For example, Contact_Address_Id + 4 maps to "DefaultAddress.City".
            Add(EntityColumns.Contact_Address_Id, "DefaultAddress.", address)
            Add(EntityColumns.Contact_Job_Address_Id, "DefaultJob.Company.DefaultAddress.", address)
            Add(EntityColumns.Contact_Email_Id, "DefaultEmail.", email)
            Add(EntityColumns.Contact_Job_Email_Id, "DefaultJob.Email.", email)
            Add(EntityColumns.Contact_Company_Email_Id, "DefaultJob.Company.DefaultEmail.", email)
            Add(EntityColumns.Contact_Company_Id, "DefaultJob.Company.", company)
            Add(EntityColumns.Contact_Job_Id, "DefaultJob.", job)
            Add(EntityColumns.Address_Id, "", address)
            Add(EntityColumns.Email_Id, "", email)
            ' Picture_Id + 2 is left out, so it has no path and cannot be sorted.
            Add(EntityColumns.Picture_Id, "Id", "Name", Nothing, "Extension", "TimesUsed")
            Add(EntityColumns.Job_Id, "", job)
            Add(EntityColumns.Company_Id, "", company)
            Add(EntityColumns.Company_Has_Comments, "Comment", "DefaultAddress", "DefaultEmail", "IsFavorite")
            Add(EntityColumns.Company_Address_Id, "DefaultAddress.", address)
            Add(EntityColumns.Company_Email_Id, "DefaultEmail.", email)
            Add(EntityColumns.Tag_Id, "Id", "Name")
            Add(EntityColumns.Category_Id, "Id", "Name")
        End Sub

        ''' <summary>
        ''' Assigning through the indexer overwrites an existing key instead of throwing, so the
        ''' order of calls decides which path wins.
        ''' </summary>
        Private Sub Add(ByVal first As EntityColumns, ByVal prefix As String, ByVal fields As String())
            For i As Integer = 0 To fields.Length - 1
                If fields(i) IsNot Nothing Then _map(CType(first + i, EntityColumns)) = prefix & fields(i)
            Next
        End Sub

        ''' <summary>
        ''' The ParamArray overload uses an empty prefix, so the names are stored as given.
        ''' </summary>
        Private Sub Add(ByVal first As EntityColumns, ByVal ParamArray fields As String())
            Add(first, "", fields)
        End Sub

        Public Shared Function GetInstance() As HelperColumn
            If _instance Is Nothing Then _instance = New HelperColumn
            Return _instance
        End Function

        ''' <summary>
        ''' The entity path of a column; Nothing for a column that cannot be sorted.
        ''' </summary>
        Public Function GetDatabaseFieldByColumn(ByVal cln As EntityColumns) As String
            ' TryGetValue leaves f as Nothing on a miss, so an unmapped column returns Nothing
            ' instead of throwing.
            Dim f As String = Nothing
            _map.TryGetValue(cln, f)
            Return f
        End Function

    End Class
End Namespace
