' Keeps an Employee object in sync with the editor's text boxes and contact picker. Assigning the
' Employee property raises EmployeeChanged, and LoadJob handles that event by copying the
' employee's fields into the controls. Edits in the text boxes write straight back to the same
' object. Contact changes are stored on the employee first, and LoadJob is then called again to
' refresh the display.
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Events
Imports MelraLin.UI.Forms.Entities
Imports MelraLin.UI.My.Resources

Namespace UserControls.Edit
Public Class EmployeeGeneralEditor

#Region "Fields"
    Dim _employee As Employee

#End Region

#Region "Constructor"
    Public Sub New()
        ' Deze aanroep is vereist door de Windows Form Designer.
        InitializeComponent()
        ' Voeg eventuele initialisaties toe na de InitializeComponent() aanroep.
        AddHandler BtnContactBrowse.EntityChosen, AddressOf BtnContactBrowse_EntityChosen
    End Sub
#End Region

#Region "Methods"
    Public Event EmployeeChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Sub OnEmployeeChanged()
        RaiseEvent EmployeeChanged(Me, New EventArgs())
    End Sub
    ''' <summary>
    ''' LoadJob runs on every EmployeeChanged, so assigning Employee is enough to refresh the
    ''' controls; with no employee the controls keep their old text.
    ''' </summary>
    Public Sub LoadJob() Handles Me.EmployeeChanged
        If _employee Is Nothing Then Return
        ' Setting these boxes fires their TextChanged handlers, which write the same values back
        ' to the employee.
        TxtTitle.Text = Employee.Title
        TxtDepartment.Text = Employee.Department
        TxtDescription.Text = Employee.Description
        'Set Contact
        If Employee.Contact IsNot Nothing Then
            TxtContactName.Font = Control.DefaultFont
            TxtContactName.Text = Employee.Contact.FullName
        Else
            ' A missing contact shows the placeholder text in italics, so it can be told apart
            ' from a real name.
            TxtContactName.Font = New Font(Control.DefaultFont, FontStyle.Italic)
            TxtContactName.Text = CommonLanguage.EmplyeeEditorNoContactSelected
        End If
    End Sub
#End Region

#Region "Properties"
    Public Property Employee() As Employee
        Get
            Return _employee
        End Get
        Set(value As Employee)
            _employee = value
            ' The event is raised after the field is stored, so LoadJob reads the new employee.
            OnEmployeeChanged()
        End Set
    End Property

#End Region

#Region "EventHandlers"
    Private Sub TxtTitle_TextChanged(sender As Object, e As EventArgs) Handles TxtTitle.TextChanged
        Employee.Title = TxtTitle.Text
    End Sub

    Private Sub TxtDepartment_TextChanged(sender As Object, e As EventArgs) Handles TxtDepartment.TextChanged
        Employee.Department = TxtDepartment.Text
    End Sub

    Private Sub TxtDescription_TextChanged(sender As Object, e As EventArgs) Handles TxtDescription.TextChanged
        Employee.Description = TxtDescription.Text
    End Sub

    Private Sub BtnContactBrowse_EntityChosen(sender As Object, e As EntityEventArgs(Of Contact))
        Employee.Contact = e.Entity
        LoadJob()
    End Sub

    Private Sub BtnContactNew_Click(sender As Object, e As EventArgs) Handles BtnContactNew.Click
        'Create the form
        Using contactForm As New FrmContact()
            ' Saving copies the form's contact onto the employee, and deleting clears it first, so
            ' the employee doesn't point at a deleted contact.
            AddHandler contactForm.EntitySaved, (Sub() Employee.Contact = contactForm.Contact)
            'On delete Make Nothing if is
            AddHandler contactForm.EntityBeforeDelete, (Sub() Employee.Contact = Nothing)
            contactForm.ShowDialog()
        End Using
        ' Refreshes after the dialog closes so the name box shows whatever contact the form left
        ' on the employee.
        LoadJob()
    End Sub

    Private Sub TxtContactName_DoubleClick(sender As Object, e As EventArgs) Handles TxtContactName.DoubleClick
        ' With no contact there is nothing to open, so the double-click is ignored.
        If Employee.Contact Is Nothing Then Return
        'Create the form
        Using contactForm As New FrmContact(Employee.Contact)
            AddHandler contactForm.EntitySaved, (Sub() Employee.Contact = contactForm.Contact)
            'On delete Make Nothing if is
            AddHandler contactForm.EntityBeforeDelete, (Sub() Employee.Contact = Nothing)
            contactForm.ShowDialog()
        End Using
        LoadJob()
    End Sub
#End Region
End Class
End Namespace
