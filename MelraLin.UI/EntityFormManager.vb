Imports System.Collections.Generic

Imports MelraLin.Domain.Entities.EntityHelper

Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Events

''' <summary>
''' Provides creation and management of all the entityform windows (fmAddress, fmContact, ...)
''' </summary>
Public Class EntityFormManager

    ''' <summary>
    ''' Occurs when an entity has been saved in an entityform that this manager has registered.
    ''' </summary>
    Public Event EntitySaved(ByVal sender As Object, ByVal e As EntityEventArgs)

    ''' <summary>
    ''' Occurs when an entity has been deleted in an entityform that this manager has registered.
    ''' </summary>
    Public Event EntityDeleted(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Called to catch an EntitySaved event from an entityform
    ''' </summary>
    Public Sub OnEntitySaved(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender must be a FrmEntity, or the cast throws InvalidCastException.
        Dim ent As EntityBase = CType(sender, MelraLin.UI.Forms.Entities.FrmEntity).Entity
        ' Saves of EntityGroup entities are not passed on to listeners.
        If Not TypeOf ent Is EntityGroup Then RaiseEvent EntitySaved(Me, New EntityEventArgs(ent))
    End Sub

    ''' <summary>
    ''' Called to catch an EntityDeleted event from an entityform. In fact it just re-throws it.
    ''' </summary>
    Public Sub OnEntityDeleted(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Listeners receive this manager as sender and empty args, not the form that deleted
        ' the entity.
        RaiseEvent EntityDeleted(Me, New System.EventArgs())
    End Sub


    ''' <summary>
    ''' Exposed as IEnumerable(Of Form) through .NET 4 covariance. Callers see the live list,
    ''' not a copy.
    ''' </summary>
    Private WithEvents _forms As New List(Of MelraLin.UI.Forms.Entities.FrmEntity)
    Public ReadOnly Property Forms() As IEnumerable(Of System.Windows.Forms.Form)
        Get
            Return _forms
        End Get
    End Property

    ''' <summary>
    ''' Returns new instance of an EntityBaseForm based on the type of EntityBase passed
    ''' </summary>
    Public Function NewEntityBaseForm(ByVal ent As EntityBase) As MelraLin.UI.Forms.Entities.FrmEntity
        ' Reuses an open form for the same record before creating a new one.
        Dim frm As MelraLin.UI.Forms.Entities.FrmEntity = EntityBaseFormExists(ent)

        If frm Is Nothing Then
            If TypeOf (ent) Is Address Then
                frm = New MelraLin.UI.Forms.Entities.FrmAddress(CType(ent, Address))
                _forms.Add(frm)
            ElseIf TypeOf (ent) Is Contact Then
                frm = New MelraLin.UI.Forms.Entities.FrmContact(CType(ent, Contact))
                _forms.Add(frm)
            ElseIf TypeOf (ent) Is Email Then
                frm = New MelraLin.UI.Forms.Entities.FrmEmail(CType(ent, Email))
                _forms.Add(frm)
            ElseIf TypeOf (ent) Is Picture Then
                frm = New MelraLin.UI.Forms.Entities.FrmPicture(CType(ent, Picture))
                _forms.Add(frm)
            ElseIf TypeOf (ent) Is Company Then
                frm = New MelraLin.UI.Forms.Entities.FrmCompany(CType(ent, Company))
                _forms.Add(frm)
            ElseIf TypeOf (ent) Is Job Then
                frm = New MelraLin.UI.Forms.Entities.FrmJob(CType(ent, Job))
                _forms.Add(frm)
            ElseIf TypeOf (ent) Is Employee Then
                frm = New MelraLin.UI.Forms.Entities.FrmEmployee(CType(ent, Employee))
                _forms.Add(frm)
            ElseIf TypeOf (ent) Is Directory Then
                frm = New MelraLin.UI.Forms.Entities.FrmDirectory(CType(ent, Directory))
                _forms.Add(frm)
            ElseIf TypeOf (ent) Is ContactGroup Then
                frm = New MelraLin.UI.Forms.Entities.FrmContactGroup(CType(ent, ContactGroup))
                _forms.Add(frm)
            ElseIf TypeOf (ent) Is CompanyGroup Then
                frm = New MelraLin.UI.Forms.Entities.FrmCompanyGroup(CType(ent, CompanyGroup))
                _forms.Add(frm)
            Else
                ' Only the ten entity types above are supported. Any other type, including a
                ' subclass not listed, throws.
                Throw New NotSupportedException
            End If
        End If
        ' Handlers are attached on every call, whether the form was just created or reused
        ' from the pool.
        RemoveHandler frm.EntitySaved, New MelraLin.UI.Forms.Entities.FrmEntity.EntitySavedEventHandler(AddressOf OnEntitySaved)
        RemoveHandler frm.EntityDeleted, New MelraLin.UI.Forms.Entities.FrmEntity.EntityDeletedEventHandler(AddressOf OnEntityDeleted)
        AddHandler frm.EntitySaved, New MelraLin.UI.Forms.Entities.FrmEntity.EntitySavedEventHandler(AddressOf OnEntitySaved)
        AddHandler frm.EntityDeleted, New MelraLin.UI.Forms.Entities.FrmEntity.EntityDeletedEventHandler(AddressOf OnEntityDeleted)
        Return frm
    End Function

    ''' <summary>
    ''' Returns the entityform if it already exists, or nothing if it doesn't
    ''' </summary>
    Private Function EntityBaseFormExists(ByVal ent As EntityBase) As MelraLin.UI.Forms.Entities.FrmEntity
        Dim frm As MelraLin.UI.Forms.Entities.FrmEntity = Nothing

        Dim frmsToRemove As New List(Of MelraLin.UI.Forms.Entities.FrmEntity)
        For Each f As MelraLin.UI.Forms.Entities.FrmEntity In _forms
            ' The type must match exactly. An Id of 0 never matches, so each unsaved entity
            ' gets its own form.
            If f.Entity.GetType.Equals(ent.GetType) And _
               f.Entity.Id = ent.Id And _
               ent.Id <> 0 And _
               Not f.IsDisposed Then

                frm = f
                frm.BringToFront()
                ' Stops at the first match. Disposed forms after it stay in the pool until a
                ' later lookup.
                Exit For
            ElseIf f.IsDisposed Then
                'Remove disposed forms from the pool
                frmsToRemove.Add(f)
            End If
        Next
        ' Removal happens after the scan, because changing _forms inside For Each throws
        ' InvalidOperationException.
        For Each f As MelraLin.UI.Forms.Entities.FrmEntity In frmsToRemove
            _forms.Remove(f)
        Next
        Return frm
    End Function

    ''' <summary>
    ''' Closed forms stay in _forms. They are only purged by a later lookup once they are
    ''' disposed.
    ''' </summary>
    Public Sub CloseAll()
        For Each f As MelraLin.UI.Forms.Entities.FrmEntity In _forms
            f.Close()
        Next
    End Sub
End Class
