Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Managers

Namespace Forms.Entities
''' <summary>
''' Edits one Employee, kept in the base Entity, together with the Company it belongs to.
''' </summary>
Public Class FrmEmployee

    Inherits FrmEntity

#Region "Private Variables"

    Private _parentCompany As Company

#End Region

#Region "Public Functions"

    Public Sub New()
        Me.New(New Employee())
    End Sub


    ''' <summary>
    ''' Creates a copy of the <paramref name="ent">ent</paramref> object.
    ''' </summary>
    ''' <param name="ent">The <see cref="Employee">Employee</see> to be loaded in the form.</param>
    ''' <remarks>If the given entity is nothing or it doesn't exist in the database anymore, a new <see cref="Employee">Employee</see> wil be made.</remarks>
    Public Sub New(ByVal ent As Employee)
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.StaEntityBaseParent = New ToolStripStatusLabel(My.Resources.BitmapResource.building)
        ' Puts the parent company label in the second slot of the status strip.
        Me.StatusStripItems.Insert(1, Me.StaEntityBaseParent)

        'Copy the entity if it is not null and it exists. Don't happen 
        'again on refresh as then the chance of the record being deleted
        'would cause a crash
        Me.Employee = BLL.Extensions.Extensions.Clone(ent, New EmployeeManager)

        ' If Clone gives back Nothing, a blank Employee is used instead so LoadEntity and the
        ' editors never get Nothing.
        If Me.Employee Is Nothing Then
            Me.Employee = New Employee
            Me.ShowNoLongerExistsMessage()
        End If


        ' Must run after Employee is set, because it hands that instance to the summary tab and
        ' editors.
        Me.LoadEntity()
    End Sub

#End Region

#Region "Implemented Methods"

    ''' <summary>
    ''' Title is checked before Contact, so only the first missing field is reported and nothing is
    ''' saved.
    ''' </summary>
    Protected Overrides Function SaveEntity() As Boolean
        'No title check on Employee
        If Me.Employee.Title Is Nothing Then
            MessageBox.Show(My.Resources.CommonLanguage.SaveJobNoTitle, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf Me.Employee.Contact Is Nothing Then
            MessageBox.Show(My.Resources.CommonLanguage.SaveJobNoContact, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            ' ParentCompany goes to the manager as Parent and is Nothing if it was never set.
            Dim mngr As EmployeeManager = New EmployeeManager() With {.Parent = Me.ParentCompany}
            ' The employee is saved before the base save runs.
            mngr.Save(Me.Employee)

            'Continue the save operation. Saving the employee is the most important DB operation
            Return MyBase.SaveEntity()
        End If
    End Function

    ''' <summary>
    ''' The form is reset to a blank Employee only when the base allows it.
    ''' </summary>
    Protected Overrides Function NewEntity() As Boolean
        If MyBase.NewEntity Then
            Me.Employee = New Employee()
            Me.LoadEntity()
            Return True
        End If
    End Function

    ''' <summary>
    ''' The base delete runs first. Both handlers are attached before Delete so they see its events.
    ''' </summary>
    Protected Overrides Sub DeleteEntity()
        MyBase.DeleteEntity()

        Dim messageDisplay As New Dialogs.EntityDeleteManager(Of Employee)(New EmployeeManager, Me.Employee)
        AddHandler messageDisplay.AfterDelete, AddressOf Me.OnEntityDeleted
        AddHandler messageDisplay.BeforeDelete, AddressOf Me.OnEntityBeforeDelete
        messageDisplay.Delete()
    End Sub

    Protected Overrides Sub RefreshEntity()
        Dim mngr As New EmployeeManager

        ' If the record is gone, the form keeps its current in-memory Employee and the base
        ' refresh still runs.
        If mngr.Exists(Me.Employee.Id) Then
            Me.Employee = mngr.GetJob(Me.Employee.Id)
        Else
            'Dispay the unable to load message
            Me.UnableToLoadMessage()
        End If

        MyBase.RefreshEntity()
    End Sub

    Protected Overrides Sub LoadEntity()
        ' The summary and both editors share the same Employee instance, so edits in one show in
        ' the others.
        Me.TabSummary.Entity = Me.Employee

        Me.CntEmployeeGeneralEditor.Employee = Me.Employee
        Me.CntEmployeeContactEditor.Occupation = Me.Employee

        MyBase.LoadEntity()
    End Sub

#End Region

#Region "Properties"


    Public Property Employee() As Employee
        Get
            Return DirectCast(Me.Entity, Employee)
        End Get
        Set(ByVal value As Employee)
            MyBase.Entity = value
        End Set
    End Property

    Public Property ParentCompany() As Company
        Get
            Return _parentCompany
        End Get
        Set(ByVal value As Company)
            _parentCompany = value

            ' Setting Nothing clears the field but leaves the last company name in the status
            ' label.
            If Not Me.ParentCompany Is Nothing Then
                Me.StaEntityBaseParent.Text = Me.ParentCompany.Name
            End If
        End Set
    End Property

#End Region

End Class
End Namespace
