Imports System.Drawing
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Managers

Namespace Extensions

    Public Module Extensions

        ''' <summary>
        ''' A fresh copy of the entity as it is stored, Nothing when it has been deleted meanwhile. A
        ''' new (unsaved) entity is returned as it is.
        ''' </summary>
        <Runtime.CompilerServices.Extension()>
        Public Function Clone(Of T As EntityBase)(ByVal ent As T, ByVal manager As BaseManager(Of T)) As T
            If ent.IsNew Then Return ent
            Return manager.Refresh(ent)
        End Function

        ''' <summary>
        ''' A fresh copy of the entity as it is stored, through the manager of its type.
        ''' </summary>
        <Runtime.CompilerServices.Extension()>
        Public Function Clone(ByVal ent As EntityBase) As EntityBase
            If TypeOf ent Is Contact Then Return Clone(DirectCast(ent, Contact), New ContactManager)
            If TypeOf ent Is Company Then Return Clone(DirectCast(ent, Company), New CompanyManager)
            If TypeOf ent Is Address Then Return Clone(DirectCast(ent, Address), New AddressManager)
            If TypeOf ent Is Email Then Return Clone(DirectCast(ent, Email), New EmailManager)
            If TypeOf ent Is Job Then Return Clone(DirectCast(ent, Job), New JobManager)
            If TypeOf ent Is Employee Then Return Clone(DirectCast(ent, Employee), New EmployeeManager)
            If TypeOf ent Is Picture Then Return Clone(DirectCast(ent, Picture), New PictureManager)
            If TypeOf ent Is Domain.Entities.Icon Then Return Clone(DirectCast(ent, Domain.Entities.Icon), New IconManager)
            If TypeOf ent Is Tag Then Return Clone(DirectCast(ent, Tag), New TagManager)
            If TypeOf ent Is Category Then Return Clone(DirectCast(ent, Category), New CategoryManager)
            If TypeOf ent Is Group Then Return Clone(DirectCast(ent, Group), New GroupManager)
            Throw New NotSupportedException(ent.GetType.Name)
        End Function

        ''' <summary>
        ''' The colours of the categories, in their order.
        ''' </summary>
        <Runtime.CompilerServices.Extension()>
        Public Function GetColorsList(ByVal categories As IEnumerable(Of Category)) As List(Of Color)
            Return (From c In categories Select c.Color).ToList
        End Function

    End Module

End Namespace
