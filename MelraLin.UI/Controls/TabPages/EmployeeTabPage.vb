' Hosts an employee table and an optional edit toolbar on a tab page, bound to the employees of
' the Company assigned to it. Setting Company only binds the collection; LoadEmployees or Refresh
' fills the table. The toolbar button raises EditEmployeesClicked. Double-clicking a row opens
' that employee's form, either as a modal dialog or through EntityFormPool when one is set, and
' EmployeeSaved is raised whenever that form saves.
Imports MelraLin.Domain
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Components.Controls.Tables
Imports MelraLin.UI.Components.Events
Imports MelraLin.UI.Forms.Entities

Namespace Controls.TabPages
    Public Class EmployeeTabPage
        Inherits TabPage

        Public Event EditEmployeesClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Public Event EmployeeSaved(ByVal sender As Object, ByVal e As System.EventArgs)
        Private TlbJob As ToolStrip
        Private TlbJobOpenProperties As ToolStripButton
        Private WithEvents LstJob As EmployeeTable

        Private _company As Company
        Public Property Company() As Company

            Get
                Return _company
            End Get
            Set(ByVal value As Company)
                _company = value
                ' Reads value.Employees directly, so assigning Nothing throws.
                LstJob.Entities = _company.Employees
            End Set
        End Property

        Private _EntityFormPool As EntityFormManager
        Public Property EntityFormPool() As EntityFormManager

            Get
                Return _EntityFormPool
            End Get
            Set(ByVal value As EntityFormManager)
                _EntityFormPool = value
            End Set
        End Property

        Public Sub New(ByVal showEditControls As Boolean)

            ' Job Position List

            LstJob = New EmployeeTable()
            LstJob.Parent = Me
            LstJob.Dock = DockStyle.Fill


            ' Columns are declared one by one and then applied in one step by LoadColumns; Job_Id
            ' is the only one added without width arguments.
            LstJob.AddColumn(Enums.EntityColumns.Job_Id)
            LstJob.AddColumn(Enums.EntityColumns.Contact_Company_Name, 120, True)
            LstJob.AddColumn(Enums.EntityColumns.Job_Title, 130, True)
            LstJob.AddColumn(Enums.EntityColumns.Contact_Firstname, 110, True)
            LstJob.AddColumn(Enums.EntityColumns.Contact_Lastname, 85, True)
            LstJob.AddColumn(Enums.EntityColumns.Job_Department, 150, True, True)
            LstJob.AddColumn(Enums.EntityColumns.Job_Phone, 90, True)
            LstJob.AddColumn(Enums.EntityColumns.Contact_Company_Fax, 90, True)
            LstJob.AddColumn(Enums.EntityColumns.Email_Address, 150, True)
            LstJob.LoadColumns()

            ' Job Position List: Toolbar

            TlbJob = New ToolStrip
            TlbJob.Parent = Me

            TlbJob.GripStyle = ToolStripGripStyle.Hidden
            TlbJob.Dock = DockStyle.Top
            ' The toolbar is built even when hidden, so showEditControls decides only whether it
            ' is visible.
            TlbJob.Visible = showEditControls

            ' This constructor takes an EventHandler, which is why the sender/e overload of
            ' OnEditEmployeesClicked further down exists; it forwards to the parameterless
            ' overload.
            TlbJobOpenProperties = New ToolStripButton(Nothing, My.Resources.BitmapResource.pencil, AddressOf OnEditEmployeesClicked)
            TlbJobOpenProperties.ToolTipText = My.Resources.CommonLanguage.EmployeeTabPageEdit
            TlbJob.Items.Add(TlbJobOpenProperties)
        End Sub


        Private Sub OnEditEmployeesClicked()
            RaiseEvent EditEmployeesClicked(Me, New EventArgs)
        End Sub

        Private Sub OnEmployeeSaved()
            RaiseEvent EmployeeSaved(Me, New EventArgs)
        End Sub

        Public Sub LoadEmployees()
            LstJob.LoadEntities()
        End Sub

        Public Overrides Sub Refresh()
            MyBase.Refresh()

            LoadEmployees()
        End Sub

        Private Sub OnEditEmployeesClicked(ByVal sender As Object, ByVal e As System.EventArgs)
            OnEditEmployeesClicked()
        End Sub

        Private Sub LstJob_EntityDoubleClicked(ByVal sender As Object, ByVal e As MelraLin.UI.Components.Events.CellMouseObjectEventArgs(Of MelraLin.Domain.Entities.Employee)) Handles LstJob.EntityDoubleClicked
            Dim empFrm As FrmEmployee = Nothing

            ' Without a pool the form is created here. With a pool, the pool builds it and the
            ' result must be a FrmEmployee, or the CType throws.
            If EntityFormPool Is Nothing Then
                empFrm = New FrmEmployee(e.Object)
            Else
                empFrm = CType(EntityFormPool.NewEntityBaseForm(e.Object), FrmEmployee)
            End If

            empFrm.ParentCompany = Company
            ' OnEmployeeSaved takes no arguments, and Visual Basic's relaxed delegate conversion
            ' lets it handle EntitySaved; each opened form's save is raised again as
            ' EmployeeSaved.
            AddHandler empFrm.EntitySaved, AddressOf OnEmployeeSaved

            ' A form created here is shown modally and disposed once it closes; a pooled form is
            ' shown modeless and is not disposed here.
            If EntityFormPool Is Nothing Then
                empFrm.ShowDialog()
                empFrm.Dispose()
            Else
                empFrm.Show()
            End If
        End Sub
    End Class
End Namespace
