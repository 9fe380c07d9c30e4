' A user control for editing the phone, mobile and email of one Occupation. Assigning Occupation
' raises OccupationChanged, and LoadJob handles it by copying the values into the text boxes.
' Typing in the phone boxes writes back to the Occupation. Each email action (browse, quick new,
' edit dialog, remove) sets Occupation.Email and then calls LoadJob to refresh the email box.
' Occupation must be set before these handlers run, because they dereference it directly.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Forms.Entities

Namespace UserControls.Edit
Public Class OccupationContactEditor

#Region "Events"
    Public Event OccupationChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event EditEmailButtonClicked(ByVal sender As Object, ByVal e As BLL.Events.EmailEventArgs)
#End Region

#Region " Ctor "
    Public Sub New()

        ' This call is required
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler BtnEmailBrowse.EntityChosen, AddressOf BtnEmailBrowse_EntityChosen

    End Sub
#End Region

#Region " Public Methods "
    Public Sub OnContactChanged()
        RaiseEvent OccupationChanged(Me, New EventArgs)
    End Sub
    Public Sub OnEditEmailButtonClicked(ByVal ent As Email)
        RaiseEvent EditEmailButtonClicked(Me, New BLL.Events.EmailEventArgs(ent))
    End Sub
#End Region

#Region " Properties "
    Private _occupation As Occupation
    Public Property Occupation() As Occupation
        Get
            Return _occupation
        End Get
        Set(ByVal value As Occupation)
            _occupation = value
            ' Raising OccupationChanged triggers LoadJob, so the text boxes follow the new value;
            ' setting Nothing still raises it, but LoadJob then leaves the boxes as they were.
            OnContactChanged()
        End Set
    End Property
#End Region

#Region " Public Functions "
    Public Sub LoadJob() Handles Me.OccupationChanged

        If Not _occupation Is Nothing Then
            ' Setting Text fires the TextChanged handlers below, which write the same value back
            ' into Occupation.
            Me.TxtMobilePhone.Text = Occupation.Mobile
            Me.TxtPhone.Text = Occupation.Phone

            If Not Occupation.Email Is Nothing Then
                Me.TxtEmail.Text = Occupation.Email.Email
            Else
                ' Clears the box when the occupation has no email.
                Me.TxtEmail.Text = Nothing
            End If

        End If

    End Sub
#End Region

    Private Sub TxtPhone_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPhone.TextChanged
        Occupation.Phone = TxtPhone.Text
    End Sub

    Private Sub TxtMobilePhone_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMobilePhone.TextChanged
        Occupation.Mobile = TxtMobilePhone.Text
    End Sub

    Private Sub BtnEmailBrowse_EntityChosen(ByVal sender As Object, ByVal e As BLL.Events.EntityEventArgs(Of Email))
        Occupation.Email = e.Entity
        LoadJob()
    End Sub

    Private Sub BtnEmailNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEmailNew.Click
        Dim ent As Email = FrmEmail.QuickNewAndSave
        If Not ent Is Nothing Then
            Occupation.Email = ent
            LoadJob()
        End If
    End Sub

    Private Sub TxtEmail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEmail.DoubleClick
        If Not Occupation.Email Is Nothing Then
            Dim frm As New FrmEmail(Occupation.Email)
            ' The dialog's save and delete events keep Occupation in step: a save stores the
            ' dialog's email, and a delete detaches it.
            AddHandler frm.EntitySaved, Sub()
                                            Occupation.Email = frm.Email
                                            LoadJob()
                                        End Sub
            AddHandler frm.EntityBeforeDelete, Sub()
                                                   Occupation.Email = Nothing
                                                   LoadJob()
                                               End Sub
            frm.ShowDialog()
            ' ShowDialog blocks until the form closes, so disposing right after is done once
            ' editing is finished.
            frm.Dispose()
        End If
    End Sub

    Private Sub BtnEmailRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEmailRemove.Click
        Occupation.Email = Nothing
        LoadJob()
    End Sub

End Class
End Namespace
