' Lists a company's employees in the LstJob grid and lets the user add, edit and remove them
' through toolbar buttons and the FrmEmployee dialog. Setting Entity stores the company, binds its
' Employees collection to a WithEvents field and raises EmployeeChanged. LoadJobs handles both
' that event and the collection's CollectionChanged, so the grid is rebuilt whenever the company
' or its employee list changes. Clicking a row sets SelectedEmployee, whose private event turns
' the edit and remove buttons on or off. OpenEntity opens the dialog and feeds its save and delete
' events back into the company's collection.
Imports MelraLin.UI.Components
Imports MelraLin.UI.Components.Enums
Imports MelraLin.UI.Components.Didgets
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Extensions
Imports MelraLin.UI.Forms
Imports MelraLin.UI.Forms.Entities
Imports MelraLin.BLL.ACSBLL
Imports MelraLin.BLL.Listers
Imports MelraLin.UI.Printing
Imports MelraLin.Domain.Dto
Imports MelraLin.Domain.Dto.ACS
Imports MelraLin.BLL.Queries
Imports MelraLin.BLL

Namespace UserControls.Managers
Public Class EmplyeeManager

#Region "Enums"
    Public Enum ParentTypes
        Contact
        Company
    End Enum
#End Region
#Region "Events"
    Private Event SelectedEmployeeChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event EmployeeChanged(ByVal sender As Object, ByVal e As EventArgs)
#End Region
#Region "Members"
    Private _employee As Company
    ''' <summary>
    ''' Declared WithEvents so the Handles clause on LoadJobs follows whichever collection Entity
    ''' last assigned here.
    ''' </summary>
    Private WithEvents _employees As IEntityCollection(Of Employee)
    Private _selectedEmployee As Employee
    Private columnsInitialized As Boolean = False
#End Region
#Region "Constructor"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#End Region
    Public Sub InitializeColumns()
        LstJob.AddColumn(EntityColumns.General_Image)
        LstJob.AddColumn(EntityColumns.Contact_Firstname, 110, True)
        LstJob.AddColumn(EntityColumns.Contact_Lastname, 85, True)
        LstJob.AddColumn(EntityColumns.Address_Postal, 150, True, True)
        LstJob.AddColumn(EntityColumns.Address_Street, 150, True)
        LstJob.AddColumn(EntityColumns.Address_City, 75, True)
        LstJob.AddColumn(EntityColumns.Email_Address, 100, True)
        LstJob.LoadColumns()
    End Sub
#Region "Properties"
    Public Property Entity() As Company
        Get
            Return _employee
        End Get
        Set(ByVal value As Company)
            _employee = value
            ' Reassigning this field moves the CollectionChanged subscription to the new company's
            ' list; a Nothing company leaves the field as it was.
            If _employee IsNot Nothing Then _employees = _employee.Employees
            ' Raising EmployeeChanged runs LoadJobs, so the grid shows the new company at once.
            OnAddressChanged()
        End Set
    End Property
    Private Property SelectedEmployee() As Employee
        Get
            Return _selectedEmployee
        End Get
        Set(ByVal value As Employee)
            _selectedEmployee = value
            OnSelectedAddressChanged()
        End Set
    End Property
#End Region
#Region "Triggers"
    Public Sub OnAddressChanged()
        RaiseEvent EmployeeChanged(Me, New EventArgs)
    End Sub
    Public Sub OnSelectedAddressChanged()
        RaiseEvent SelectedEmployeeChanged(Me, New EventArgs)
    End Sub
#End Region
#Region "Functions"
    Private Sub CheckDefault()

    End Sub
#End Region
#Region "Actions"
    Private Sub SearchEntity()
        ' An employee for an existing contact: the contact is picked, then the employee form opens.
        Using frm As New MelraLin.UI.Components.Forms.Search.FrmContactSearch
            ' The employee form opens only when the dialog returns OK and a contact was actually
            ' chosen; the new Employee is pre-filled with that contact.
            If frm.ShowDialog() = DialogResult.OK AndAlso frm.SelectedEntity IsNot Nothing Then
                OpenEntity(New Employee With {.Contact = frm.SelectedEntity})
            End If
        End Using
    End Sub
    Public Sub AddEntity()
        OpenEntity(Nothing)
    End Sub
    Public Sub AddEntity(ByVal ent As Employee)
        OpenEntity(ent)
    End Sub
    Private Sub OpenEntity(ByVal ent As Employee)
        ' A Nothing argument becomes a fresh Employee, so the New button and a double-click with
        ' no selection both open an empty form.
        If ent Is Nothing Then ent = New Employee
        Dim frm As New FrmEmployee(ent)
        frm.ParentCompany = Entity
        ' Save handlers run in the order they are attached: the form's employee is first passed
        ' with the company's collection to AddIfNotExists, then the grid reloads.
        AddHandler frm.EntitySaved, Sub()
                                        AddIfNotExists(_employee.Employees, frm.Employee)
                                    End Sub
        AddHandler frm.EntitySaved, Sub() LoadJobs()
        AddHandler frm.EntityBeforeDelete, Sub()
                                               _employee.Employees.Remove(frm.Employee)
                                           End Sub
        frm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after the modal call returns.
        frm.Dispose()
    End Sub
#End Region

    Public Sub LoadJobs() Handles Me.EmployeeChanged, _employees.CollectionChanged
        'Check if company is loaded
        If _employee IsNot Nothing Then
            ' LoadJobs runs on every collection change, so this flag limits column setup to the
            ' first load that has a company.
            If Not columnsInitialized Then
                InitializeColumns()
                columnsInitialized = True
            End If
            LstJob.Entities = Entity.Employees
            LstJob.LoadEntities()
            ' Remove-all is enabled only while the company has at least one employee.
            TlbJobRemoveAll.Enabled = Entity.Employees.Count <> 0
        End If
    End Sub

    Private Sub TlbAddressRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbJobRemoveAll.Click
        Entity.Employees.Clear()
        ' The removed employee may be gone from the list, so the selection is cleared, which
        ' raises SelectedEmployeeChanged and disables edit and remove.
        SelectedEmployee = Nothing
    End Sub
    Private Sub TlbAddressRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbJobRemove.Click
        Entity.Employees.RemoveRange(LstJob.GetSelectedEntities)
        SelectedEmployee = Nothing
    End Sub
    Private Sub TlbAddressEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbJobEdit.Click
        If SelectedEmployee IsNot Nothing Then
            OpenEntity(SelectedEmployee)
        End If
    End Sub
    Private Sub TlbAddressNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbJobNew.Click
        OpenEntity(Nothing)
    End Sub
    Private Sub TlbAddressAddExisting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbJobAddExisting.Click
        SearchEntity()
    End Sub

    Private Sub AddressManager_SelectedAddressChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SelectedEmployeeChanged
        ' Edit and remove both need a selected row; with no selection they stay disabled.
        TlbJobEdit.Enabled = SelectedEmployee IsNot Nothing
        TlbJobRemove.Enabled = SelectedEmployee IsNot Nothing
    End Sub

    Private Sub LstAddress_EntityBaseClicked(ByVal sender As Object, ByVal e As Events.CellMouseObjectEventArgs(Of Employee)) Handles LstJob.EntityClicked
        SelectedEmployee = e.Object
    End Sub

    Private Sub LstAddress_EntityBaseDoubleClicked(ByVal sender As Object, ByVal e As Events.CellMouseObjectEventArgs(Of Employee)) Handles LstJob.EntityDoubleClicked
        ' Relies on the click that comes before a double-click having already set
        ' SelectedEmployee.
        OpenEntity(SelectedEmployee)
    End Sub
End Class
End Namespace
