' Lets the user view and edit the email addresses of whatever IEmailable is assigned to Entity.
' Assigning Entity hooks the entity's Emails collection and raises EntityChanged, and LoadEmails
' handles that event as well as the collection's CollectionChanged, so any add or remove redraws
' the list without an explicit reload. A click sets SelectedEmail, whose private change event
' enables or disables the edit, remove and set-default buttons. Adding, editing and deleting go
' through FrmEmail dialogs that write their results back into the same collection.
Imports MelraLin.UI.Forms.Entities
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Interfaces
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Extensions
Imports MelraLin.UI.Components.Forms.Search

Namespace UserControls.Managers
Public Class EmailManager
   Public Event EntityChanged(ByVal sender As Object, ByVal e As System.EventArgs)
   Private Event SelectedEmailChanged(ByVal sender As Object, ByVal e As System.EventArgs)

   Private WithEvents _emails As IEntityCollection(Of Email)

   Public Sub New()
      ' This call is required by the designer.
      InitializeComponent()

      ' Columns must all be added before LoadColumns builds them.
      LstEmails.AddColumn(EntityColumns.General_Image)
      LstEmails.AddColumn(EntityColumns.Email_Address, 200, True, True)
      LstEmails.AddColumn(EntityColumns.Email_Description, 220, True)

      LstEmails.LoadColumns()
   End Sub

#Region "Properties"
   Public Property Entity() As IEmailable
      Get
         Return _entity
      End Get
      Set(ByVal value As IEmailable)
         _entity = value
         If Not value Is Nothing Then
            ' _emails is declared WithEvents, so this assignment subscribes LoadEmails to the new
            ' collection's CollectionChanged.
            _emails = _entity.Emails
         End If

         OnEmailChanged()
      End Set
   End Property
   Private _entity As IEmailable

   Private Property SelectedEmail() As Email
      Get
         Return _selectedEmail
      End Get
      Set(ByVal value As Email)
         _selectedEmail = value
         OnSelectedEmailChanged()
      End Set
   End Property
   Private _selectedEmail As Email
#End Region

#Region "Methods"
   Public Sub OnEmailChanged()
      RaiseEvent EntityChanged(Me, New System.EventArgs())
   End Sub
   Public Sub OnSelectedEmailChanged()
      RaiseEvent SelectedEmailChanged(Me, New System.EventArgs())
   End Sub

   Private Sub CheckDefault()
      ' Evaluates as Not((DefaultEmail Is Nothing) = False) And (Count <> 0), which is true only
      ' when there is no default and at least one email. With no default and two emails, the first
      ' becomes the default.
      If Not Entity.DefaultEmail Is Nothing = False And Entity.Emails.Count <> 0 Then
         Entity.DefaultEmail = Entity.Emails.First()
      End If
   End Sub
   Private Sub SearchEntity()
      Using dialog As New FrmEmailSearch
         dialog.ShowDialog()

         If dialog.DialogResult = Windows.Forms.DialogResult.OK Then
            Entity.Emails.AddIfNotExists(dialog.SelectedEntity)
         End If
      End Using
   End Sub
   Public Sub AddEntity()
      OpenEntity(Nothing)
   End Sub
   Private Sub OpenEntity(ByVal ent As Email)
      If ent Is Nothing Then
         ent = New Email()
      End If
      Dim frm As New FrmEmail(ent)

      ' Adding raises CollectionChanged; the explicit LoadEmails still refreshes the list when an
      ' already-listed email is edited and nothing is added.
      AddHandler frm.EntitySaved, Sub()
                                     Entity.Emails.AddIfNotExists(frm.Email)
                                     LoadEmails()
                                  End Sub
      AddHandler frm.EntityBeforeDelete, Sub()
                                            Entity.Emails.Remove(frm.Email)
                                         End Sub
      frm.ShowDialog()
      ' Disposing here releases the modal form, because a form shown with ShowDialog is not
      ' disposed when it closes.
      frm.Dispose()
   End Sub

   ''' <summary>
   ''' Does nothing until a collection has been bound through Entity, so assigning Nothing as the
   ''' first entity leaves the list empty.
   ''' </summary>
   Public Sub LoadEmails() Handles Me.EntityChanged, _emails.CollectionChanged
      If Not _emails Is Nothing Then
         CheckDefault()

         LstEmails.DefaultEmail = Entity.DefaultEmail
         LstEmails.Entities = Entity.Emails
         LstEmails.LoadEntities()
      End If
   End Sub
#End Region

   Private Sub TlbEmailsNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbEmailsNew.Click
      ' Only a non-Nothing result is added; the Add raises CollectionChanged, which reloads the
      ' list.
      Dim p As Email = FrmEmail.QuickNewAndSave()

      If p IsNot Nothing Then
         Entity.Emails.Add(p)
      End If
   End Sub
   Private Sub TlbEmailsDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbEmailsRemove.Click
      ' The default is cleared before the removal, so the reload that follows the removal lets
      ' CheckDefault choose the first remaining email as the new default.
      If LstEmails.GetSelectedEntities().Contains(Entity.DefaultEmail) Then
         Entity.DefaultEmail = Nothing
      End If
      Entity.Emails.RemoveRange(LstEmails.GetSelectedEntities)
      ' Setting Nothing raises SelectedEmailChanged, which disables the buttons that need a
      ' selection.
      SelectedEmail = Nothing
   End Sub
   Private Sub LstEmails_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbEmailsEdit.Click
      If Not SelectedEmail Is Nothing Then
         OpenEntity(SelectedEmail)
      End If
   End Sub

   Private Sub EmailManager_SelectedEmailChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SelectedEmailChanged
      TlbEmailsRemove.Enabled = Not SelectedEmail Is Nothing
      TlbEmailsEdit.Enabled = Not SelectedEmail Is Nothing
      TlbEmailsSetDefault.Enabled = Not SelectedEmail Is Nothing
   End Sub

   Private Sub LstEmails_EntityBaseClicked(ByVal sender As Object, ByVal e As Global.MelraLin.UI.Components.Events.CellMouseObjectEventArgs(Of Global.MelraLin.Domain.Entities.Email)) Handles LstEmails.EntityClicked
      SelectedEmail = e.Object
   End Sub
   Private Sub LstEmails_EntityBaseDoubleClicked(ByVal sender As Object, ByVal e As Global.MelraLin.UI.Components.Events.CellMouseObjectEventArgs(Of Global.MelraLin.Domain.Entities.Email)) Handles LstEmails.EntityDoubleClicked
      OpenEntity(SelectedEmail)
   End Sub

   Private Sub TlbEmailsSetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbEmailsSetDefault.Click
      If Not SelectedEmail Is Nothing Then
         Entity.DefaultEmail = SelectedEmail
         ' Changing the default leaves the collection unchanged, so the list is reloaded here to
         ' show the new default.
         LoadEmails()
      End If
   End Sub

   Private Sub TlbEmailsAddExisting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbEmailsAddExisting.Click
      SearchEntity()
   End Sub
End Class
End Namespace
