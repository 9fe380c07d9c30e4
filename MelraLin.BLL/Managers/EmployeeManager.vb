' Business-layer manager for Employee entities belonging to the company held in Parent. Save
' checks that the contact, Parent and title are present. It then saves a new or dirty contact and
' email first, and inserts or updates the employee row through EmployeeDAL with Parent. Delete and
' Exists go through JobDAL. Reads use EmployeebQueryObject.
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.EntityDALs
Imports MelraLin.DAL.QueryObjects
Imports MelraLin.Domain.Query
Imports MelraLin.Domain.Enums

Namespace Managers

	Public Class EmployeeManager
		Inherits BaseManager(Of Domain.Entities.Employee)

		''' <summary>
		''' Must be set before Save, which throws when it is Nothing. It is passed to the DAL on
		''' every insert or update.
		''' </summary>
		Property Parent As Domain.Entities.Company

		''' <summary>
		''' The three checks run before the IsNewOrDirty test, so even a clean entity throws if its
		''' contact, Parent or Title is missing.
		''' </summary>
		Public Overrides Function Save(ByVal ent As Domain.Entities.Employee) As Boolean

			If ent.Contact Is Nothing Then
				Throw New Exception("Contact cannot be nothing")
			End If

			If Parent Is Nothing Then
				Throw New Exception("Company cannot be nothing")
			End If

			If ent.Title Is Nothing Then
				Throw New Exception("Title cannot be nothing")
			End If

			If ent.IsNewOrDirty Then


				' The contact is stored before the employee row is written.
				If ent.Contact.IsNewOrDirty Then
					Dim cmgr As New ContactManager()
					cmgr.Save(ent.Contact)
				End If


				If ent.Email IsNot Nothing AndAlso ent.Email.IsNewOrDirty Then
					Dim emailmgr As New EmailManager()
					emailmgr.Save(ent.Email)
				End If

				Dim Dao As New EmployeeDAL()

				' The stored row's existence decides between update and insert. Both receive
				' Parent.
				If Dao.Exists(ent.Id) Then 'update else insert
					Dao.Update(ent, Parent)
				Else
					Dao.Insert(ent, Parent)
				End If
			End If

			Return True
		End Function

		Public Overrides Sub Delete(ByVal id As Integer)
			Dim Dao As New JobDAL()
			Dao.Delete(id)
		End Sub

		Public Overrides Function Exists(ByVal id As Integer) As Boolean


			Dim dao As New JobDAL()

			' An id of 0 returns False without a DAL call.
			Return id <> 0 AndAlso dao.Exists(id)
		End Function

		Public Overrides Function Refresh(ByVal ent As Domain.Entities.Employee) As Domain.Entities.Employee
			Return GetJob(ent.Id)
		End Function

		Public Function GetJob(ByVal id As Integer) As Domain.Entities.Employee

			Dim Qo As New EmployeebQueryObject()
			Qo.Criterea.Add(New Critirea(Of Integer)() With {.Operator = Operators.EQUALS, .SingleValue = id}.Field(Of Domain.Entities.Job, Integer)(Function(x) x.Id))
			Dim list As ICollection(Of Domain.Entities.Employee) = Qo.GetEntities

			' Any nonzero count returns the first match. An empty result returns Nothing.
			If list.Count Then
				Return list(0)
			Else
				Return Nothing
			End If

		End Function

		Public Function GetJobList() As Domain.Entities.IEntityCollection(Of Domain.Entities.Employee)

			Dim Qo As New EmployeebQueryObject()
			Return Qo.GetEntities
		End Function

		''' <summary>
		''' The argument is a Company, and the query filters employees by that company.
		''' </summary>
		Public Function GetJobsByContact(ByVal ent As Domain.Entities.Company) As Domain.Entities.IEntityCollection(Of Domain.Entities.Employee)


			Return (New EmployeebQueryObject).GetEntitiesByCompany(ent)

		End Function

	End Class
End Namespace
