' Asks the user to confirm deleting one or more entities, then passes them to the business
' manager. Delete is the entry point. It lists each entity's ToString text in a FrmDeleteMultiple
' dialog. The answer decides which events fire around the delete call.
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Forms.Dialogs

Namespace Forms.Dialogs
Public Class EntityDeleteManager(Of T As EntityBase)

    Public Event BeforeDelete(ByVal sender As Object, ByVal e As EventArgs)
    Public Event AfterDelete(ByVal sender As Object, ByVal e As EventArgs)
    Public Event Canceled(ByVal sender As Object, ByVal e As EventArgs)

    Private BLL As BaseManager(Of T)
    Private Entities As IEnumerable(Of T)


    Public Property AskConfimation As Boolean = True


    Public Sub New(ByVal bll As BaseManager(Of T), ByVal ent As T)
        Me.BLL = bll
        ' Wraps the single entity in a one-item collection, so both constructors share the same
        ' deletion path.
        Me.Entities = New EntityCollection(Of T) From {ent}
    End Sub
    Public Sub New(ByVal bll As BaseManager(Of T), ByVal ents As IEnumerable(Of T))
        Me.BLL = bll
        Me.Entities = ents
    End Sub

    Private Sub OnBeforeDelete()
        RaiseEvent BeforeDelete(Me, New EventArgs)
    End Sub
    Private Sub OnAfterDelete()
        RaiseEvent AfterDelete(Me, New EventArgs)
    End Sub
    Private Sub OnCanceled()
        RaiseEvent Canceled(Me, New EventArgs)
    End Sub

    Public Sub Delete()
        ' A null or empty set returns here without showing the dialog or raising any event.
        If Entities Is Nothing OrElse Entities.Count = 0 Then
            Return
        End If
        DeleteMultiple()
    End Sub

    Private Sub DeleteMultiple()
        Dim frmDelete As FrmDeleteMultiple
        Dim dels As New List(Of String)
        For Each ent As T In Entities
            dels.Add(ent.ToString())
        Next

        frmDelete = New FrmDeleteMultiple(dels)
        ' The result is kept before Dispose, so it can still be checked after the form is
        ' released.
        Dim result As System.Windows.Forms.DialogResult = frmDelete.ShowDialog()
        frmDelete.Dispose()
        ' Only Yes deletes. No, Cancel or closing the dialog raises Canceled instead.
        If (result = System.Windows.Forms.DialogResult.Yes) Then
            OnBeforeDelete()
            BLL.Delete(Entities)
            OnAfterDelete()
        Else
            OnCanceled()
        End If
    End Sub

End Class
End Namespace
