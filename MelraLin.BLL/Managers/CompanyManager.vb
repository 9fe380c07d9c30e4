' Saves a company together with its emails, addresses, tags, categories and employees, and loads
' companies through a query object filled with criteria. Save first stores child records through
' their own managers, picks default address and email, writes the company row, then rewrites each
' dirty link collection by deleting links for removed items and inserting links for current ones.
' Employees come last, with the company set as their parent. Each read method builds a
' CompanyQueryObject, adds Critirea and calls GetEntities.
Imports System.ComponentModel

Namespace Managers
Public Class CompanyManager
    Inherits BaseManager(Of MelraLin.Domain.Entities.Company)

#Region " METHODS "
    ''' <summary>
    ''' Each collection is skipped when Nothing or not dirty, so an unchanged collection costs no
    ''' database work.
    ''' </summary>
    Public Overloads Overrides Function Save(ByVal ent As MelraLin.Domain.Entities.Company) As Boolean

        'Save the emails
        If ent.Emails IsNot Nothing Then
            If ent.Emails.IsDirty Then
                Dim mgr As New MelraLin.BLL.Managers.EmailManager()
                mgr.Save(ent.Emails)
            End If
        End If

        'Save the addresses
        If ent.Addresses IsNot Nothing Then
            If ent.Addresses.IsDirty Then
                Dim mgr As New MelraLin.BLL.Managers.AddressManager()
                mgr.Save(ent.Addresses)
            End If
        End If

        'Set the default address
        If ent.DefaultAddress Is Nothing And ent.Addresses.Count <> 0 Then
            'No current default address and one or more addresses exist
            ent.DefaultAddress = ent.Addresses.OrderBy(Of String)(Function(x) x.City, StringComparer.InvariantCultureIgnoreCase).First
        End If

        'Set the default email
        If ent.DefaultEmail Is Nothing And ent.Emails.Count <> 0 Then
            'No current default email and one or more emails exist
            ent.DefaultEmail = ent.Emails.OrderBy(Of String)(Function(x) x.Email, StringComparer.InvariantCultureIgnoreCase).First
        End If

        'Save the company
        If ent.IsNewOrDirty Then
            ' Defaults are picked above, before this write, so ent already carries them when
            ' Update or Insert receives it. The pick orders by city or email text ignoring case:
            ' cities "berlin" and "Amsterdam" give the Amsterdam address.
            with New MelraLin.DAL.EntityDALs.CompanyDAL
                ' Whether the id already exists in storage decides between Update and Insert.
                If .Exists(ent.Id) Then
                    .Update(ent)
                Else
                    .Insert(ent)
                End If
            End With
        End If


        'Save the company emails
        If ent.Emails IsNot Nothing Then
            If ent.Emails.IsDirty Then
                With New MelraLin.DAL.EntityDALs.CompanyEmailDAL
                    ' Links for removed emails are deleted first, then a link is inserted for
                    ' every email now in the collection, not only for newly added ones, all keyed
                    ' to ent.
                    .Delete((From r In ent.Emails.RemovedItems Select DirectCast(r, MelraLin.Domain.Entities.Email)), ent)
                    .Insert((From r In ent.Emails Select DirectCast(r, MelraLin.Domain.Entities.Email)), ent)
                End With
            End If
        End If


        'Save the company tags
        If ent.Tags IsNot Nothing Then
            If ent.Tags.IsDirty Then
                'Save tag
                Dim mgr As New MelraLin.BLL.Managers.TagManager()
                ' Tags are saved through TagManager before the company-tag links that point at
                ' them are written.
                mgr.Save(ent.Tags)

                With New MelraLin.DAL.EntityDALs.CompanyTagDAL
                    .Delete((From r In ent.Tags.RemovedItems Select DirectCast(r, MelraLin.Domain.Entities.Tag)), ent)
                    .Insert((From r In ent.Tags Select DirectCast(r, MelraLin.Domain.Entities.Tag)), ent)
                End With
            End If
        End If


        'Save the company addresses
        If ent.Addresses IsNot Nothing Then
            If ent.Addresses.IsDirty Then
                With New MelraLin.DAL.EntityDALs.CompanyAddressDAL
                    .Delete((From r In ent.Addresses.RemovedItems Select DirectCast(r, MelraLin.Domain.Entities.Address)), ent)
                    .Insert((From r In ent.Addresses Select DirectCast(r, MelraLin.Domain.Entities.Address)), ent)
                End With
            End If
        End If


        'Save the company categories
        If ent.Categories IsNot Nothing Then
            If ent.Categories.IsDirty Then
                'Save category
                Dim mgr As New MelraLin.BLL.Managers.CategoryManager()
                ' Categories follow the same order as tags: save the categories, then delete and
                ' insert the links.
                mgr.Save(ent.Categories)

                With New MelraLin.DAL.EntityDALs.CompanyCategoryDAL
                    .Delete((From r In ent.Categories.RemovedItems Select DirectCast(r, MelraLin.Domain.Entities.Category)), ent)
                    .Insert((From r In ent.Categories Select DirectCast(r, MelraLin.Domain.Entities.Category)), ent)
                End With
            End If
        End If


        'save the employees
        If ent.Employees IsNot Nothing Then
            If ent.Employees.IsDirty Then
                Dim mgr As New MelraLin.BLL.Managers.EmployeeManager()
                ' Parent must be set before Save so the employee manager is working against this
                ' company. Removed employees are then deleted through the manager rather than only
                ' unlinked.
                mgr.Parent = ent
                mgr.Save(ent.Employees)
                mgr.Delete(ent.Employees.RemovedItems)
            End If
        End If


        ' The only return value is True; failures inside the DAL calls surface as exceptions.
        Return True
    End Function
    Public Overloads Overrides Sub Delete(ByVal id As Integer)
        With New MelraLin.DAL.EntityDALs.CompanyDAL
            .Delete(id)
        End With
    End Sub
    Public Overloads Overrides Function Exists(ByVal id As Integer) As Boolean
        With New MelraLin.DAL.EntityDALs.CompanyDAL
            ' For an Integer, Nothing equals 0, so an id of 0 returns False without asking the
            ' DAL.
            Return ((id <> Nothing) AndAlso (.Exists(id)))
        End With
    End Function
    Public Overrides Function Refresh(ByVal ent As MelraLin.Domain.Entities.Company) As MelraLin.Domain.Entities.Company
        ' Reloads the company from storage by its id; yields Nothing if it no longer exists.
        Return GetCompany(ent.Id)
    End Function


    'get methods
    Public Function GetCompany(ByVal id As Integer) As MelraLin.Domain.Entities.Company
        Dim qo As New MelraLin.DAL.QueryObjects.CompanyQueryObject

        Dim crit1 As New MelraLin.Domain.Query.Critirea(Of Integer)
        ' Builds a single Id EQUALS id criterion.
        crit1.Field(Function(x As MelraLin.Domain.Entities.Company) x.Id)
        crit1.Operator = MelraLin.Domain.Enums.Operators.EQUALS
        crit1.SingleValue = id
        qo.Criterea.Add(crit1)

        Dim result = qo.GetEntities
        ' Count <> Nothing is Count <> 0 here, so the first match is returned and an empty result
        ' gives Nothing.
        If result.Count <> Nothing Then Return result(0)
        Return Nothing
    End Function
    Public Function GetCompanies() As MelraLin.Domain.Entities.IEntityCollection(Of MelraLin.Domain.Entities.Company)
        Dim qo As New MelraLin.DAL.QueryObjects.CompanyQueryObject

        Return qo.GetEntities
    End Function
    Public Function GetCompanies(ByVal crits As IEnumerable(Of MelraLin.Domain.Query.Critirea)) As MelraLin.Domain.Entities.IEntityCollection(Of MelraLin.Domain.Entities.Company)
        Dim qo As New MelraLin.DAL.QueryObjects.CompanyQueryObject

        ' Caller criteria are added unchanged; an empty sequence adds none and so reads the same
        ' as GetCompanies().
        For Each crit In crits
            qo.Criterea.Add(crit)
        Next

        Return qo.GetEntities
    End Function
    Public Function GetCompaniesByGroup(ByVal ent As MelraLin.Domain.Entities.CompanyGroup) As MelraLin.Domain.Entities.IEntityCollection(Of MelraLin.Domain.Entities.Company)
        Dim qo As New MelraLin.DAL.QueryObjects.CompanyQueryObject

        'tag filter
        If ent.EnableTagFilter Then
            'Get all tags in a list
            Dim crit As New MelraLin.Domain.Query.Critirea(Of Integer)
            ' The tag filter becomes one IN criterion over the ids of the group's tags.
            crit.Operator = MelraLin.Domain.Enums.Operators.IN
            For Each t In ent.Tags
                crit.Values.Add(t.Id)
            Next

            'Add the list of values to the criteria
            crit.Field(Function(x As MelraLin.Domain.Entities.Contact) x.Tags)
            qo.Criterea.Add(crit)
        End If

        'category filter
        If ent.EnableCategoryFilter Then
            'Get all categories in a list
            Dim crit As New MelraLin.Domain.Query.Critirea(Of Integer)
            ' The category filter is built the same way, as an IN criterion over the group's
            ' category ids.
            crit.Operator = MelraLin.Domain.Enums.Operators.IN
            For Each c In ent.Categories
                crit.Values.Add(c.Id)
            Next

            'Add the list of values to the criteria
            crit.Field(Function(x As MelraLin.Domain.Entities.Contact) x.Categories)
            qo.Criterea.Add(crit)
        End If

        'add rules
        If ent.EnableRulesFilter Then
            ' Rule criteria from the group are appended as they stand, alongside any tag and
            ' category criteria already added.
            For Each crit In ent.Critiria
                qo.Criterea.Add(crit)
            Next
        End If

        'Sort ?
        Dim isOrder As Boolean = ((ent.SortOrder = ComponentModel.ListSortDirection.Ascending) Or (ent.SortOrder = ComponentModel.ListSortDirection.Descending))
        ' The group's own sort applies only when the custom view is enabled, a sort field is set
        ' and SortOrder is Ascending or Descending. For example, a custom view with any other
        ' SortOrder value falls back to the CompanyDefaults column and order.
        If ent.EnableCustomView And (ent.SortColumnField <> Nothing) And isOrder Then
            'Sort columns
            qo.SortColumn(ent.SortColumnField)
            qo.SortOrder = ent.SortOrder
        Else
            'Default view sort order
            qo.SortColumn(MelraLin.BLL.Settings.ColumnSettings.CompanyDefaults.SortColumn)
            qo.SortOrder = MelraLin.BLL.Settings.ColumnSettings.CompanyDefaults.SortOrder
        End If

        Return qo.GetEntities()
    End Function
    Public Function GetCompaniesByIds(ByVal list As IEnumerable(Of Integer)) As MelraLin.Domain.Entities.IEntityCollection(Of MelraLin.Domain.Entities.Company)
        Dim qo As New MelraLin.DAL.QueryObjects.CompanyQueryObject

        ' All requested ids go into one IN criterion on Company.Id, so the companies come back in
        ' a single query.
        Dim crit As New MelraLin.Domain.Query.Critirea(Of Integer)() With {.Operator = MelraLin.Domain.Enums.Operators.IN}
        For Each item In list
            crit.Values.Add(item)
        Next
        crit.Field(Function(x As MelraLin.Domain.Entities.Company) x.Id)
        qo.Criterea.Add(crit)

        Return qo.GetEntities
    End Function
#End Region

End Class
End Namespace
