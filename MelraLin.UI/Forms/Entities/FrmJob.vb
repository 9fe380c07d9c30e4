' Edits a Job on the shared entity form base. The form keeps an optional parent Contact whose name
' is shown in a status label and which is given to the JobManager on save. The constructor clones
' the given Job and falls back to a blank one when the clone is Nothing. LoadEntity passes the Job
' to the summary tab and both editor controls, and each CRUD override pairs a JobManager call with
' the base step.
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Managers
Imports MelraLin.BLL.Extensions
Imports MelraLin.UI.Forms.Dialogs

Namespace Forms.Entities
Public Class FrmJob

#Region "Standard"
    Public Sub New()
        Me.New(New Job)
    End Sub

    Public Sub New(ByVal ent As Job)

        InitializeComponent()
        ' This label is created before the Job is loaded and before ParentContact can be set,
        ' because the ParentContact setter writes to it.
        StaEntityBaseParent = New ToolStripStatusLabel(My.Resources.BitmapResource.user_suit_black)
        StatusStripItems.Insert(1, StaEntityBaseParent)

        Job = ent.Clone(New JobManager)

        If Job Is Nothing Then
            'Handle case where user has made this entity redundant
            Job = New Job
            ShowNoLongerExistsMessage()
        End If

        LoadEntity()
    End Sub

#End Region

#Region "CRUD"

    Protected Overrides Function SaveEntity() As Boolean
        Dim ret As Boolean

        ' Title is checked before Company, so a Job missing both reports only the title message.
        ' Either failure returns False without saving.
        If Job.Title Is Nothing Then
            MessageBox.Show(My.Resources.CommonLanguage.SaveJobNoTitle, _
                            My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If Job.Company Is Nothing Then
            MessageBox.Show(My.Resources.CommonLanguage.SaveJobNoCompany, _
                            My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim entMgr As New JobManager
        ' The manager's Parent is set before Save and may be Nothing if no ParentContact was
        ' assigned.
        entMgr.Parent = ParentContact
        entMgr.Save(Job)

        ret = MyBase.SaveEntity()

        Return ret
    End Function

    ''' <returns>True if entity was created</returns>
    Protected Overrides Function NewEntity() As Boolean
        Dim ret As Boolean
        ret = MyBase.NewEntity

        If ret Then
            Job = New Job()
            LoadEntity()
        End If
        Return ret
    End Function

    Protected Overrides Sub DeleteEntity()
        MyBase.DeleteEntity()

        ' Handlers are wired before Delete so this form is notified around the deletion.
        Dim entDelMgr As New EntityDeleteManager(Of Job)(New JobManager, Job)
        AddHandler entDelMgr.AfterDelete, AddressOf OnEntityDeleted
        AddHandler entDelMgr.BeforeDelete, AddressOf OnEntityBeforeDelete

        entDelMgr.Delete()
    End Sub

    Protected Overrides Sub RefreshEntity()
        Dim entMgr As New JobManager
        'Handle case where someone has deleted the entity from the database
        If entMgr.Exists(Job.Id) Then
            Job = entMgr.GetJob(Job.Id)
        Else
            UnableToLoadMessage()
        End If

        MyBase.RefreshEntity()
    End Sub

#End Region

#Region "Load/Unload"

    Protected Overrides Sub LoadEntity()
        'Call Controls LoadEntity and pass them appropriate entities
        'If applicable set the generic controls entity to the entity currently being laoded
        TabSummary.Entity = Job

        'Ensure all sub controls load their entity

        CntJobGeneralEditor.Job = Job
        ' The contact editor receives the same Job through its Occupation property.
        CntJobContactEditor.Occupation = Job

        MyBase.LoadEntity()
    End Sub

#End Region

#Region "Properties"

    Public Property Job() As Job
        Get
            Return CType(Entity, Job)
        End Get
        Set(ByVal value As Job)
            Entity = value
        End Set
    End Property

    Private _parentContact As Contact
    Public Property ParentContact() As Contact
            Get
                Return _parentContact
            End Get
            Set(ByVal value As Contact)
            _parentContact = value
            ' The label is only updated for a non-null contact, so setting Nothing leaves the
            ' previous name displayed.
            If ParentContact IsNot Nothing Then StaEntityBaseParent.Text = ParentContact.FullName
            End Set
    End Property
#End Region

End Class
End Namespace
