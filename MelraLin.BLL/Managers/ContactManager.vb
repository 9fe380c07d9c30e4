' Business-layer manager for Contact entities. Save cascades to the email, address, picture,
' category, tag and job managers, fills in missing defaults, and then writes link rows through the
' per-relation DALs. Reads use a fresh ContactQueryObject filled with criteria. GetContactsByGroup
' turns a ContactGroup's enabled tag, category and rule filters plus its sort settings into a
' query, falling back to the configured contact defaults for sorting.
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.EntityDALs
Imports MelraLin.DAL.QueryObjects
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums


Namespace Managers

    Public Class ContactManager
        Inherits BaseManager(Of Domain.Entities.Contact)


        ''' <summary>
        ''' Related lists and the picture are saved before the contact row and the link rows and jobs
        ''' after it, so each link joins two stored records. Always returns True; a clean entity writes nothing.
        ''' </summary>
        Public Overrides Function Save(ByVal ent As Domain.Entities.Contact) As Boolean
            If ent.IsNewOrDirty Then
                If ent.Emails IsNot Nothing AndAlso ent.Emails.IsDirty Then
                    Dim m As New EmailManager()
                    m.Save(ent.Emails)
                End If

                If ent.Addresses IsNot Nothing AndAlso ent.Addresses.IsDirty Then
                    Dim m As New AddressManager()
                    m.Save(ent.Addresses)
                End If

                ' The picture is saved before the contact row, which links it by id.
                If ent.Picture IsNot Nothing AndAlso ent.Picture.IsDirty Then
                    Dim m As New PictureManager()
                    m.Save(ent.Picture)
                End If

                ' When no default address is set, the one whose City sorts first ignoring case is
                ' chosen. For example, with "boston" and "Amsterdam", Amsterdam wins. This runs
                ' before the contact row is written, so the choice is stored with it.
                If ent.DefaultAddress Is Nothing And ent.Addresses.Count <> 0 Then
                    ent.DefaultAddress = ent.Addresses.OrderBy(Function(x) x.City, StringComparer.InvariantCultureIgnoreCase).First
                End If

                ' The same rule applies to emails, ordered by the Email text ignoring case.
                If ent.DefaultEmail Is Nothing And ent.Emails.Count <> 0 Then
                    ent.DefaultEmail = ent.Emails.OrderBy(Function(x) x.Email, StringComparer.InvariantCultureIgnoreCase).First
                End If

                ' Jobs are ordered by the name of each job's Company, ignoring case.
                If ent.DefaultJob Is Nothing And ent.Jobs.Count <> 0 Then
                    ent.DefaultJob = ent.Jobs.OrderBy(Function(x) x.Company.Name, StringComparer.InvariantCultureIgnoreCase).First
                End If

                Dim Dao As New ContactDAL()

                If Dao.Exists(ent.Id) Then 'update else insert
                    Dao.Update(ent)
                Else
                    Dao.Insert(ent)
                End If

                ' Links for items in RemovedItems are deleted first. Then a link is inserted for
                ' every item now in the list, not only the newly added ones.
                If ent.Emails IsNot Nothing AndAlso ent.Emails.IsDirty Then
                    Dim dao2 As New ContactEmailDAL()
                    dao2.Delete(ent.Emails.RemovedItems.Cast(Of Domain.Entities.Email)(), ent)
                    dao2.Insert(ent.Emails.Cast(Of Domain.Entities.Email)(), ent)
                End If

                If ent.Addresses IsNot Nothing AndAlso ent.Addresses.IsDirty Then
                    Dim dao2 As New ContactAddressDAL()
                    dao2.Delete(ent.Addresses.RemovedItems.Cast(Of Domain.Entities.Address)(), ent)
                    dao2.Insert(ent.Addresses.Cast(Of Domain.Entities.Address)(), ent)
                End If

                ' Unlike emails and addresses, categories are saved here, after the contact row,
                ' and then their links are replaced the same way.
                If ent.Categories IsNot Nothing AndAlso ent.Categories.IsDirty Then
                    Dim m As New CategoryManager
                    m.Save(ent.Categories)
                    Dim dao2 As New ContactCategoryDAL
                    dao2.Delete(ent.Categories.RemovedItems.Cast(Of Domain.Entities.Category)(), ent)
                    dao2.Insert(ent.Categories.Cast(Of Domain.Entities.Category)(), ent)
                End If

                ' Tags follow the same save-then-relink order as categories.
                If ent.Tags IsNot Nothing AndAlso ent.Tags.IsDirty Then
                    Dim m As New TagManager
                    m.Save(ent.Tags)
                    Dim dao2 As New ContactTagDAL
                    dao2.Delete(ent.Tags.RemovedItems.Cast(Of Domain.Entities.Tag)(), ent)
                    dao2.Insert(ent.Tags.Cast(Of Domain.Entities.Tag)(), ent)
                End If

                If ent.Jobs IsNot Nothing AndAlso ent.Jobs.IsDirty Then
                    ' Setting Parent to this contact lets JobManager write each job against it.
                    ' Removed jobs are deleted through the same manager.
                    Dim m As New JobManager() With {.Parent = ent}
                    m.Save(ent.Jobs)
                    m.Delete(ent.Jobs.RemovedItems)
                    ' A new default job has its id only now, so the contact row is written again to
                    ' link it.
                    If ent.DefaultJob IsNot Nothing Then Dao.Update(ent)
                End If
            End If

            Return True
        End Function

        Public Overrides Sub Delete(ByVal id As Integer)

            Dim Dao As New ContactDAL()
            Dao.Delete(id)

        End Sub

        Public Overrides Function Exists(ByVal id As Integer) As Boolean
            Dim dao As New ContactDAL()

            ' An id of 0 returns False without a DAL call.
            Return id <> 0 AndAlso dao.Exists(id)
        End Function

        Public Overrides Function Refresh(ByVal ent As Domain.Entities.Contact) As Domain.Entities.Contact
            Return GetContact(ent.Id)
        End Function

        Public Function GetContact(ByVal id As Integer) As Domain.Entities.Contact

            Dim Qo As New ContactQueryObject()
            Qo.Criterea.Add(New Critirea(Of Integer)() With {.Operator = Operators.EQUALS, .SingleValue = id}.Field(Of Domain.Entities.Contact, Integer)(Function(x) x.Id))

            Dim list As ICollection(Of Domain.Entities.Contact) = Qo.GetEntities

            ' Any nonzero count is True, so the first match is returned. An empty result returns
            ' Nothing.
            If list.Count Then
                Return list(0)
            Else
                Return Nothing
            End If

        End Function

        Public Function GetContacts() As Domain.Entities.IEntityCollection(Of Domain.Entities.Contact)

            Dim Qo As New ContactQueryObject()
            Return Qo.GetEntities
        End Function

        Public Function GetContacts(ByVal crits As IEnumerable(Of Critirea)) As Domain.Entities.IEntityCollection(Of Domain.Entities.Contact)
            Dim Qo As New ContactQueryObject()

            For Each c In crits
                Qo.Criterea.Add(c)
            Next
            Return Qo.GetEntities
        End Function

        ''' <summary>
        ''' Each enabled filter adds its own criteria to one query object. A group with no filters
        ''' enabled queries all contacts with only a sort applied.
        ''' </summary>
        Public Function GetContactsByGroup(ByVal ent As Domain.Entities.ContactGroup) As Domain.Entities.IEntityCollection(Of Domain.Entities.Contact)
            Dim Qo As New ContactQueryObject()
            If ent.EnableTagFilter Then
                ' An IN criterion over tag ids matched against Contact.Tags. For example, tags
                ' with ids 3 and 7 give Values {3, 7}.
                Dim crit2 As New Critirea(Of Integer)()
                crit2.Operator = Operators.In
                For Each tagItem As Tag In ent.Tags
                    crit2.Values.Add(tagItem.Id)

                Next

                crit2.Field(Of Domain.Entities.Contact, IEntityCollection(Of Tag))(Function(x) x.Tags)
                Qo.Criterea.Add(crit2)
            End If


            If ent.EnableCategoryFilter Then
                Dim crit3 As New Critirea(Of Integer)()
                crit3.Operator = Operators.In
                For Each categoryItem As Category In ent.Categories
                    crit3.Values.Add(categoryItem.Id)
                Next

                crit3.Field(Of Domain.Entities.Contact, IEntityCollection(Of Category))(Function(x) x.Categories)
                Qo.Criterea.Add(crit3)
            End If


            If ent.EnableRulesFilter Then
                For Each c In ent.Critiria
                    Qo.Criterea.Add(c)
                Next
            End If


            ' True only for the two defined ListSortDirection values, so an out-of-range SortOrder
            ' falls through to the defaults.
            Dim isSortOrderSet As Boolean = ent.SortOrder = ComponentModel.ListSortDirection.Ascending Or ent.SortOrder = ComponentModel.ListSortDirection.Descending

            ' Custom sorting needs all three: the custom view enabled, a sort column field set,
            ' and a valid order. Otherwise the ContactDefaults column and order are applied.
            If ent.EnableCustomView And ent.SortColumnField <> Nothing And isSortOrderSet Then
                Qo.SortColumn(ent.SortColumn)
                Qo.SortOrder = ent.SortOrder
            Else


				Qo.SortColumn(Settings.ColumnSettings.ContactDefaults.SortColumn)
				Qo.SortOrder = Settings.ColumnSettings.ContactDefaults.SortOrder

			End If

            Return Qo.GetEntities


        End Function

        Public Function GetContactsByIds(ByVal list As IEnumerable(Of Integer)) As Domain.Entities.IEntityCollection(Of Domain.Entities.Contact)

            Dim Qo As New ContactQueryObject

            ' One IN criterion on Id carries every supplied id, in input order. For example, ids 4
            ' and 9 give Values {4, 9}. Duplicates are added as given.
            Dim crit As New Critirea(Of Integer)() With {.Operator = Operators.In}
            For Each i In list
                crit.Values.Add(i)
            Next


            Qo.Criterea.Add(crit.Field(Of Domain.Entities.Contact, Integer)(Function(x) x.Id))

            Return Qo.GetEntities
        End Function

    End Class
End Namespace
