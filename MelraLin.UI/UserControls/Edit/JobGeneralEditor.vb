Imports MelraLin.BLL.Events
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Components.Controls.Buttons
Imports MelraLin.UI.Forms.Entities

Namespace UserControls.Edit
Public Class JobGeneralEditor

#Region "Events"

    ''' <summary>
    ''' Warns when the job object has been changed
    ''' </summary>
    Public Event JobChanged(ByVal sender As Object, ByVal e As EventArgs)

#End Region

    Private _job As Job
    Private _forceContact As Contact
    Private _forceCompany As Company

#Region "Constructors"

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Init events
        AddHandler Me.BtnCompanyBrowse.EntityChosen, AddressOf BtnCompanyBrowse_EntityChosen
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Sets the job to display for editing
    ''' </summary>
    Public Property Job() As Job
        Get
            Return _job
        End Get
        Set(ByVal value As Job)
            _job = value
            ' Raising the event on every assignment makes LoadJob refill all fields, even when the
            ' same job is assigned again.
            OnJobChanged()
        End Set
    End Property
#End Region

#Region "Methods"

    ''' <summary>
    ''' Warns that the job property was changed
    ''' </summary>
    Public Sub OnJobChanged()
        RaiseEvent JobChanged(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Gets the given job data and shows it on this editor
    ''' </summary>
    Public Sub LoadJob() Handles Me.JobChanged
        ' With no job assigned, the fields keep whatever they showed before.
        If Not _job Is Nothing Then
            TxtTitle.Text = Job.Title
            TxtDepartment.Text = Job.Department
            TxtDescription.Text = Job.Description

            If Not Job.Company Is Nothing Then
                ' The regular font marks a real company name, and the italic font below marks the
                ' placeholder text.
                TxtCompanyName.Font = Control.DefaultFont
                TxtCompanyName.Text = Job.Company.ToString
            Else
                TxtCompanyName.Font = New Drawing.Font(Control.DefaultFont, FontStyle.Italic)
                TxtCompanyName.Text = My.Resources.CommonLanguage.JobEditorNoCompanySelected
            End If
        End If
    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Job title changed
    ''' </summary>
    Private Sub TxtTitle_TextChanged(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
        Handles TxtTitle.TextChanged

        ' Loading a job also fires this handler, which writes the same value back. A job must be
        ' assigned before the text changes.
        Me.Job.Title = TxtTitle.Text
    End Sub

    ''' <summary>
    ''' Department changed
    ''' </summary>
    Private Sub TxtDepartment_TextChanged(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) _
        Handles TxtDepartment.TextChanged

        Me.Job.Department = TxtDepartment.Text
    End Sub

    ''' <summary>
    ''' Description changed
    ''' </summary>
    Private Sub TxtDescription_TextChanged(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) _
        Handles TxtDescription.TextChanged

        Me.Job.Description = TxtDescription.Text
    End Sub

    ''' <summary>
    ''' Company chosen from dialog
    ''' </summary>
    Private Sub BtnCompanyBrowse_EntityChosen(ByVal sender As Object, _
                                              ByVal e As EntityEventArgs(Of Domain.Entities.Company))

        'Set the new company
        Me.Job.Company = e.Entity
        ' Assigning Job.Company does not raise JobChanged, so the display is refreshed here.
        Call LoadJob()
    End Sub

    ''' <summary>
    '''  Displays a new company form to enter a new company
    ''' </summary>
    Private Sub BtnCompanyNew_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
        Handles BtnCompanyNew.Click

        Dim fCompany As New FrmCompany()

        'Initialize events
        AddHandler fCompany.EntitySaved, _
            Sub(ByVal se As Object, ByVal ev As EventArgs)

                'Set the newly created company
                Me.Job.Company = fCompany.Company
            End Sub

        ' Deleting the company in the dialog unlinks it before the delete, so the job never holds
        ' a removed company.
        AddHandler fCompany.EntityBeforeDelete, _
            Sub()

                'Remove company
                Me.Job.Company = Nothing
            End Sub

        'Show dialog
        fCompany.ShowDialog()
        fCompany.Dispose()

        ' The dialog handlers only change Job.Company, so the name box is reloaded once the dialog
        ' closes.
        LoadJob()
    End Sub

    ''' <summary>
    ''' Displays the company detail form to edit the company data
    ''' </summary>
    Private Sub TxtCompanyName_DoubleClick(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) _
        Handles TxtCompanyName.DoubleClick

        ' When no company is linked, the box shows the placeholder and double-clicking does
        ' nothing.
        If Not Me.Job.Company Is Nothing Then

            Dim fCompany As New FrmCompany(Me.Job.Company)

            'Initialize events
            AddHandler fCompany.EntitySaved, _
                Sub(ByVal se As Object, ByVal ev As EventArgs)

                    'Use the saved company
                    Me.Job.Company = fCompany.Company
                End Sub

            AddHandler fCompany.EntityBeforeDelete, _
                Sub()

                    'Remove company
                    Me.Job.Company = Nothing
                End Sub

            'Show dialog
            fCompany.ShowDialog()
            fCompany.Dispose()

            'Load the job on this window
            LoadJob()
        End If
    End Sub

#End Region
End Class
End Namespace
