' Manages the jobs of one contact in a list, with toolbar buttons to add, edit, remove and mark a
' default job. Assigning Entity hooks the contact's Jobs collection and raises JobChanged. Both
' that event and the collection's CollectionChanged run LoadJobs, which picks a default, builds
' the columns once and refills LstJob. Clicking a row stores SelectedJob, whose change event
' enables the per-job buttons. Every add or edit goes through OpenEntity, which opens a modal job
' form and keeps the Jobs collection in step with the form's save and delete events.
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.UI.Components.Controls.Tables
Imports MelraLin.UI.Forms.Entities
Imports MelraLin.Domain.Extensions
Imports MelraLin.BLL
Imports MelraLin.UI.Components.Events

Namespace UserControls.Managers
Public Class JobManager

#Region " Events "

    Public Enum ParentTypes
        Contact
        Company
    End Enum

    Private Event SelectedJobChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event JobChanged(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region

#Region " Variables "

    ''' <summary>
    ''' Contact whose jobs are shown; LoadJobs does nothing while it is Nothing.
    ''' </summary>
    Dim _entity As Contact

    ''' <summary>
    ''' Declared WithEvents so that LoadJobs, which handles its CollectionChanged, follows the
    ''' collection that Entity last assigned.
    ''' </summary>
    Private WithEvents _jobs As IEntityCollection(Of Job)

    Dim _selectedJob As Job
    ''' <summary>
    ''' Set by LoadJobs after the first column setup, so the columns are added only once per
    ''' control.
    ''' </summary>
    Dim columnsInitialized As Boolean = False

#End Region

#Region " Constructors "

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Adds the image, description, company name, street and city columns in display order, then
    ''' has the list build them. LoadJobs calls it on the first load that has a contact.
    ''' </summary>
    Public Sub InitializeColumns()
        LstJob.AddColumn(EntityColumns.General_Image)
        LstJob.AddColumn(EntityColumns.Job_Description, 200, True, True)
        LstJob.AddColumn(EntityColumns.Company_Name, 150, True)
        LstJob.AddColumn(EntityColumns.Company_Address_Street, 75, True)
        LstJob.AddColumn(EntityColumns.Company_Address_City, 100, True)
        LstJob.LoadColumns()
    End Sub

#End Region

#Region " Properties "

    Public Property Entity() As Contact
        Get
            Return Me._entity
        End Get
        Set(ByVal value As Contact)
            Me._entity = value
            If Not Me._entity Is Nothing Then
                ' Reassigning the WithEvents field moves the CollectionChanged handler to the new
                ' contact's collection.
                _jobs = Me._entity.Jobs
            End If
            ' Raises JobChanged, which LoadJobs handles, so the list refreshes right after
            ' assignment.
            OnAddressChanged()
        End Set
    End Property

    Private Property SelectedJob() As Job
        Get
            Return Me._selectedJob
        End Get
        Set(ByVal value As Job)
            Me._selectedJob = value
            ' Raises SelectedJobChanged so the edit, remove and set-default buttons follow whether
            ' a job is selected.
            OnSelectedAddressChanged()
        End Set
    End Property

#End Region

#Region " Methodes "

    Sub OnAddressChanged()
        RaiseEvent JobChanged(Me, New System.EventArgs)
    End Sub

    Public Sub OnSelectedAddressChanged()
        RaiseEvent SelectedJobChanged(Me, New System.EventArgs)
    End Sub

    Private Sub CheckDefault()
        ' Example: with no default and three jobs, the first job becomes the default; with no
        ' jobs, the default stays Nothing.
        If (Entity.DefaultJob Is Nothing And Entity.Jobs.Count <> 0) Then
            Me.Entity.DefaultJob = Me.Entity.Jobs(0)
        End If
    End Sub

    Private Sub SearchEntity()
        ' A job for an existing company: the company is picked, then the job form opens for it.
        Using frm As New MelraLin.UI.Components.Forms.Search.FrmCompanySearch
            If frm.ShowDialog() = DialogResult.OK AndAlso frm.SelectedEntity IsNot Nothing Then
                OpenEntity(New Job With {.Company = frm.SelectedEntity})
            End If
        End Using
    End Sub

    Public Sub AddEntity()
        OpenEntity(Nothing)
    End Sub
    Public Sub AddEntity(ByVal ent As Job)
        OpenEntity(ent)
    End Sub


    ''' <summary>
    ''' A Nothing job is replaced by a new one, so a double-click with no selection opens a blank
    ''' job form.
    ''' </summary>
    Private Sub OpenEntity(ByVal ent As Job)
        If ent Is Nothing Then
            ent = New Job
        End If
        Dim jobForm As FrmJob = New FrmJob(ent)
        jobForm.ParentContact = Me.Entity
        ' Save handlers run in the order they were added: the job is put in the collection first,
        ' then the list reloads and shows it.
        AddHandler jobForm.EntitySaved, Sub() _entity.Jobs.AddIfNotExists(jobForm.Job)
        ' Removing from Jobs is automatically jandeld.
        ' No need to DB action
        AddHandler jobForm.EntitySaved, Sub() Me.LoadJobs()
        ' The job leaves the contact's collection as soon as the form signals an upcoming delete.
        AddHandler jobForm.EntityBeforeDelete, Sub() _entity.Jobs.Remove(jobForm.Job)
        ' ShowDialog blocks until the form closes, so the form is disposed only after its events
        ' have fired.
        jobForm.ShowDialog()
        jobForm.Dispose()
    End Sub

    ''' <summary>
    ''' Order matters here: the default is settled before it is handed to the list, and the columns
    ''' must exist before LoadEntities fills the rows.
    ''' </summary>
    Public Sub LoadJobs() Handles Me.JobChanged, _jobs.CollectionChanged

        If Not _entity Is Nothing Then
            CheckDefault()

            If Not columnsInitialized Then
                InitializeColumns()
                columnsInitialized = True
            End If
            LstJob.DefaultJob = Entity.DefaultJob
            LstJob.Entities = Entity.Jobs
            LstJob.LoadEntities()
            ' Remove-all is enabled only while the contact has jobs.
            TlbJobRemoveAll.Enabled = Entity.Jobs.Count <> 0

        End If

    End Sub

    Private Sub TlbAddressRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbJobRemoveAll.Click
        ' Clearing jobs is automatically jandeld.
        ' No need to DB action
        Me.Entity.Jobs.Clear()
        ' The default and the selection are cleared as well, and the empty selection disables the
        ' per-job buttons.
        Me.Entity.DefaultJob = Nothing
        Me.SelectedJob = Nothing
    End Sub

    Private Sub TlbAddressRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbJobRemove.Click
        ' Removing from Jobs is automatically jandeld.
        ' No need to DB action
        ' Removing reloads the list, which clears its selection.
        Dim selected As IList(Of Job) = LstJob.GetSelectedEntities
        Entity.Jobs.RemoveRange(selected)
        ' A removed default is cleared and the list reloaded, so CheckDefault promotes the first
        ' remaining job.
        If selected.Contains(Me.Entity.DefaultJob) Then
            Me.Entity.DefaultJob = Nothing
            LoadJobs()
        End If
        Me.SelectedJob = Nothing
    End Sub

    Private Sub TlbAddressEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbJobEdit.Click
        If Me.SelectedJob IsNot Nothing Then
            OpenEntity(Me.SelectedJob)
        End If
    End Sub

    Private Sub TlbAddressNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbJobNew.Click
        OpenEntity(Nothing)
    End Sub
    Private Sub TlbAddressAddExisting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbJobAddExisting.Click
        SearchEntity()
    End Sub


    Private Sub AddressManager_SelectedAddressChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SelectedJobChanged
        Me.TlbJobEdit.Enabled = Me.SelectedJob IsNot Nothing
        Me.TlbJobRemove.Enabled = Me.SelectedJob IsNot Nothing
        Me.TlbJobSetDefault.Enabled = Me.SelectedJob IsNot Nothing
    End Sub

    Private Sub LstAddress_EntityBaseClicked(ByVal sender As Object, ByVal e As MelraLin.UI.Components.Events.CellMouseObjectEventArgs(Of MelraLin.Domain.Entities.Job)) Handles LstJob.EntityClicked
        Me.SelectedJob = e.Object
    End Sub

    Private Sub LstAddress_EntityBaseDoubleClicked(ByVal sender As Object, ByVal e As MelraLin.UI.Components.Events.CellMouseObjectEventArgs(Of MelraLin.Domain.Entities.Job)) Handles LstJob.EntityDoubleClicked
        OpenEntity(Me.SelectedJob)
    End Sub

    Private Sub TlbJobSetDefault_Click(sender As Object, e As System.EventArgs) Handles TlbJobSetDefault.Click
        If Me.SelectedJob IsNot Nothing Then
            Me.Entity.DefaultJob = Me.SelectedJob

            ' Called directly because changing the default does not alter the collection; the
            ' reload passes the new default to the list.
            LoadJobs()

        End If
    End Sub

#End Region

End Class
End Namespace
