' Business-layer manager for Address entities. Writes go through AddressDAL, where an existence
' check picks update or insert. Reads fill a fresh AddressQueryObject with criteria and return its
' entity collection. Each method creates its own DAL or query object, so calls share no state.
' Refresh reloads an address by id through GetAddress.
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.EntityDALs
Imports MelraLin.DAL.QueryObjects
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums

Namespace Managers

    Public Class AddressManager
        Inherits BaseManager(Of Domain.Entities.Address)

        ''' <summary>
        ''' Writes only when the entity is new or dirty. The result is always True, including when
        ''' nothing was written.
        ''' </summary>
        Public Overrides Function Save(ent As Domain.Entities.Address) As Boolean
            If ent.IsNewOrDirty Then

                Dim Dao As New AddressDAL()

                ' The stored row's existence decides the path, not the entity's own new flag.
                If Dao.Exists(ent.Id) Then 'update else insert
                    Dao.Update(ent)
                Else
                    Dao.Insert(ent)
                End If

            End If
            Return True
        End Function

        Public Overrides Sub Delete(id As Integer)
            Dim Dao As New AddressDAL()
            Dao.Delete(id)
        End Sub

        Public Overrides Function Exists(Id As Integer) As Boolean
            Dim dao As New AddressDAL()
            ' An id of 0 returns False at once without querying the DAL.
            Return Id <> 0 AndAlso dao.Exists(Id)
        End Function

        Public Overrides Function Refresh(ent As Domain.Entities.Address) As Domain.Entities.Address
            Return GetAddress(ent.Id)
        End Function

        Public Function GetAddress(id As Integer) As Domain.Entities.Address

            Dim Qo As New AddressQueryObject()
            ' A single EQUALS criterion on Address.Id, so at most the first match is used.
            Qo.Criterea.Add(New Critirea(Of Integer)() With {.Operator = Operators.EQUALS, .SingleValue = id}.Field(Of Domain.Entities.Address, Integer)(Function(x) x.Id))
            Dim list As ICollection(Of Domain.Entities.Address) = Qo.GetEntities

            ' The Integer count converts to Boolean, so any nonzero count returns the first item
            ' and an empty result returns Nothing.
            If list.Count Then
                Return list(0)
            Else
                Return Nothing
            End If

        End Function

        Public Function GetAddresses() As Domain.Entities.IEntityCollection(Of Domain.Entities.Address)

            Dim Qo As New AddressQueryObject()
            Return Qo.GetEntities
        End Function

        ''' <summary>
        ''' Each supplied criterion is added in order. An empty sequence adds none, giving the same
        ''' query as the parameterless overload.
        ''' </summary>
        Public Function GetAddresses(ByVal crits As IEnumerable(Of Critirea)) As Domain.Entities.IEntityCollection(Of Domain.Entities.Address)
            Dim Qo As New AddressQueryObject()

            For Each c In crits
                Qo.Criterea.Add(c)
            Next
            Return Qo.GetEntities
        End Function

        Public Function GetAddressesByCity(city As String) As Domain.Entities.IEntityCollection(Of Domain.Entities.Address)
            Dim Qo As New AddressQueryObject()

            Qo.Criterea.Add(New Critirea(Of String)() With {.Operator = Operators.EQUALS, .SingleValue = city}.Field(Of Domain.Entities.Address, String)(Function(x) x.City))

            Return Qo.GetEntities
        End Function

        Public Function GetAddressesByContact(ent As Domain.Entities.Contact) As Domain.Entities.IEntityCollection(Of Domain.Entities.Address)

            Return (New AddressQueryObject).GetEntitiesByContact(ent)

        End Function

        Public Function GetAddressesByCompany(ent As Domain.Entities.Company) As Domain.Entities.IEntityCollection(Of Domain.Entities.Address)

            Return (New AddressQueryObject).GetEntitiesByCompany(ent)

        End Function


    End Class

End Namespace
