' Edits a single Email on the shared entity form base. The constructor adds a usage-count status
' label and works on a clone of the given entity. LoadEntity then feeds the current Email to the
' editor, summary tab and status label. Save, refresh and delete each use an EmailManager before
' or after the base step, and QuickNewAndSave creates and stores an Email without opening the
' form.
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Managers
Imports MelraLin.BLL.Extensions
Imports MelraLin.UI.Forms.Dialogs
Imports MelraLin.UI.Forms.Entities

Namespace Forms.Entities
Public Class FrmEmail

#Region "Standard"
    Public Sub New()
        Me.New(New Email)
    End Sub

    Public Sub New(ByVal ent As Email)
        InitializeComponent()
        ' The label must be created before LoadEntity at the end of this constructor, because
        ' LoadEntity writes its Text; index 1 places it after the first status strip item.
        StaEntityBaseTimesUsed = New ToolStripStatusLabel("(0)", My.Resources.BitmapResource.connect)
        StatusStripItems.Insert(1, StaEntityBaseTimesUsed)
        Email = ent.Clone(New EmailManager)

        ' When Clone yields Nothing, a blank Email is put in its place so LoadEntity still has an
        ' entity to bind.
        If Email Is Nothing Then
            'Handle case where user has made this entity redundant
            Email = New Email
            ShowNoLongerExistsMessage()
        End If

        LoadEntity()
    End Sub

#End Region

#Region "CRUD"

    Protected Overrides Function SaveEntity() As Boolean
        Dim ret As Boolean

        ' Only a missing address is rejected here. It returns False before anything is stored and
        ' before the base save runs.
        If Email.Email Is Nothing Then
            MessageBox.Show(My.Resources.CommonLanguage.SaveEmailNoEmail, _
                            My.Resources.CommonLanguage.MessageBoxError, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim entMgr As New EmailManager
        entMgr.Save(Email)

        ret = MyBase.SaveEntity()
        Return ret
    End Function

    ''' <returns>True if entity was created</returns>
    Protected Overrides Function NewEntity() As Boolean
        Dim ret As Boolean
        ret = MyBase.NewEntity

        If ret Then
            Email = New Email()
            LoadEntity()
        End If
        Return ret
    End Function

    Protected Overrides Sub DeleteEntity()
        MyBase.DeleteEntity()

        ' The handlers are attached before Delete is called so the form receives both the before
        ' and after notifications for this deletion.
        Dim entDelMgr As New EntityDeleteManager(Of Email)(New EmailManager, Email)
        AddHandler entDelMgr.AfterDelete, AddressOf OnEntityDeleted
        AddHandler entDelMgr.BeforeDelete, AddressOf OnEntityBeforeDelete

        entDelMgr.Delete()
    End Sub

    Protected Overrides Sub RefreshEntity()
        Dim entMgr As New EmailManager
        'Handle case where someone has deleted the entity from the database
        If entMgr.Exists(Email.Id) Then
            Email = entMgr.GetEmail(Email.Id)
        Else
            UnableToLoadMessage()
        End If

        MyBase.RefreshEntity()
    End Sub

    Public Shared Function QuickNewAndSave() As Email
        Dim ret As Email = Nothing
        Dim inp As String = InputBox(My.Resources.CommonLanguage.AddNewEmailPrompt, My.Resources.CommonLanguage.AddNewEmailTitle, My.Resources.CommonLanguage.AddNewEmailDefault)
        ' InputBox returns an empty string on cancel, so cancelling or entering only whitespace
        ' returns Nothing and saves nothing.
        If Not String.IsNullOrWhiteSpace(inp) Then
            ret = New Email
            ret.Email = inp
            Dim mgr As New EmailManager
            mgr.Save(ret)
        End If
        Return ret
    End Function

#End Region

#Region "Load/Unload"

    Protected Overrides Sub LoadEntity()
        'Call Controls LoadEntity and pass them appropriate entities
        'If applicable set the generic controls entity to the entity currently being laoded
        CntEmailEditor.Email = Email
        TabSummary.Entity = Email
        ' TimesUsed is converted implicitly to the label text, replacing the "(0)" set in the
        ' constructor.
        StaEntityBaseTimesUsed.Text = Email.TimesUsed

        MyBase.LoadEntity()
    End Sub

#End Region

#Region "Properties"

    Public Property Email() As Email
        Get
            Return CType(Entity, Email)
        End Get
        Set(ByVal value As Email)
            Entity = value
        End Set
    End Property
#End Region

End Class
End Namespace
