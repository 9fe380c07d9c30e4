' Hosts an editor for one Company. The constructor adds the extra toolbar buttons and a hidden
' category strip, and works on a clone of the passed entity, falling back to an empty Company if
' the clone is Nothing. LoadEntity then hands that one Company object to every tab editor and
' toolbar button. The New, Clone and Refresh paths swap the Company and rebind the editors, and
' the Save and Delete paths send it to CompanyManager or a delete dialog. Tab changes on a new
' company prompt the user to add its first address or employee.
Imports MelraLin.Domain
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Interfaces
Imports MelraLin.Domain.Commands.Categories

Imports MelraLin.BLL.Managers
Imports MelraLin.BLL.Extensions

Imports MelraLin.UI.Common.Extensions

Imports MelraLin.UI.Printing

Imports MelraLin.UI.Components.Controls
Imports MelraLin.UI.Components.Controls.ContextMenus
Imports MelraLin.UI.Components.UserControls

Imports MelraLin.UI.Forms.Managers

Imports MelraLin.UI.UserControls.Edit
Imports MelraLin.UI.UserControls.Managers

Imports MelraLin.UI.Export

Namespace Forms.Entities
Partial Public Class FrmCompany

#Region "Local constant references to tab indexes"

    ''' <summary>
    ''' Positions of the tabs in TabEnitity; TabChanged uses TAB_TAGS_INDEX to move the user off the
    ''' employees tab when they decline to save.
    ''' </summary>
    Public Const TAB_GENERAL_INDEX As Integer = 1
    Public Const TAB_CONTACT_INDEX As Integer = 2
    Public Const TAB_ADDRESS_INDEX As Integer = 3
    Public Const TAB_EMPLOYEES_INDEX As Integer = 4
    Public Const TAB_TAGS_INDEX As Integer = 5
    Public Const TAB_COMMENTS_INDEX As Integer = 6

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Opens the form on a fresh Company that is not yet stored.
    ''' </summary>
    Public Sub New()
        Me.New(New Company)
    End Sub

    Public Sub New(ByVal ent As Company)

        InitializeComponent()

        ' The lambdas read TlbEntityPrinting only when a shortcut fires, so creating that button
        ' further down the constructor is fine.
        AddHandler PrintShortcutPressed, Sub() Me.TlbEntityPrinting.ShowBrowseDialog()
        AddHandler ExportShortcutPressed, Sub() Me.TlbEntityExport_Clicked(Me, New EventArgs)

#Region "Insert Custom Toolbar Buttons"

        ' Buttons are appended in this order: category, then email, printing and export as one
        ' group, then localize, with separators between the groups.
        ToolStripItems.Add(New ToolStripSeparator)

        Me.TlbEntityBaseCategory = New ToolStripDropCategoryButton()
        ToolStripItems.Add(Me.TlbEntityBaseCategory)

        ToolStripItems.Add(New ToolStripSeparator)

        TlbEntityBaseEmail = New ToolStripDropEmailButton()
        ToolStripItems.Add(TlbEntityBaseEmail)

        TlbEntityPrinting = New ToolStripDropCompanyPrintingButton()
        ToolStripItems.Add(TlbEntityPrinting)

        Me.TlbEntityExport = New ToolStripButton(My.Resources.CommonLanguage.ExportButton, My.Resources.BitmapResource.building_go, AddressOf Me.TlbEntityExport_Clicked) With {
            .TextImageRelation = TextImageRelation.ImageAboveText
        }
        ToolStripItems.Add(Me.TlbEntityExport)

        ToolStripItems.Add(New ToolStripSeparator)

        TlbEntityBaseLocalize = New ToolStripDropLocalizeButton()
        ToolStripItems.Add(TlbEntityBaseLocalize)

#End Region

#Region "Insert Category Strip"

        ' The strip starts hidden and docked to the top; placing it right after TabEnitity in
        ' Controls sets its docking order relative to the tab control.
        Me.CntCategoryStrip = New CategoryStrip
        Me.CntCategoryStrip.Parent = Me
        Me.CntCategoryStrip.Size = New Size(Me.Right, 28)
        Me.CntCategoryStrip.Padding = New Padding(0, 5, 0, 8)
        Me.CntCategoryStrip.Location = New Point(0, Me.TlbEntityBase.Bottom)
        Me.CntCategoryStrip.Dock = DockStyle.Top
        Me.CntCategoryStrip.Hide()
        Me.Controls.Add(Me.CntCategoryStrip)
        Me.Controls.SetChildIndex(Me.CntCategoryStrip, Me.Controls.IndexOf(Me.TabEnitity) + 1)

#End Region

        ' The form edits the object Clone returns rather than ent itself; a Nothing result leads
        ' to the fallback below.
        Me.Company = ent.Clone(New CompanyManager)

        If Not Me.Company Is Nothing Then

        Else

            ' An empty Company keeps LoadEntity from handing Nothing to the editors.
            Me.Company = New Company

            'The entity was not loaded
            ' so the user may know that is no longer on the DB
            Me.ShowNoLongerExistsMessage()

        End If


        Me.LoadEntity()

    End Sub

#End Region

#Region "Overrides"

    ''' <summary>
    ''' Uses a new CompanyManager for each save. The result of Save is not checked, so the return
    ''' value comes only from the base class.
    ''' </summary>
    Protected Overrides Function SaveEntity() As Boolean

        Dim mgr As New CompanyManager

        mgr.Save(Me.Company)

        Return MyBase.SaveEntity

    End Function

    ''' <summary>
    ''' When the base class cancels, no Return runs and the function yields the default False.
    ''' </summary>
    Protected Overrides Function NewEntity() As Boolean

        If MyBase.NewEntity Then   'The cancel flag is false

            Me.Company = New Company

            Me.LoadEntity()

            Return True
        End If

    End Function

    ''' <summary>
    ''' Returns False when the base class cancels; otherwise the loaded Company itself becomes the
    ''' copy.
    ''' </summary>
    Protected Overrides Function CloneEntity() As Boolean

        If MyBase.CloneEntity Then   'The cancel flag is false

            'Clone the entity
            Me.Company.MarkNew()
            ' A company named "Acme" becomes "Acme" plus one space and the localized clone text.
            Me.Company.Name = Me.Company.Name & Space(1) & My.Resources.CommonLanguage.EntityBaseFormClone

            'Load the entity
            Me.LoadEntity()

            'Mark the entity dirty
            Me.Company.MarkDirty()
            ' The copy has no links of its own yet, so every list is saved for it.
            For Each lst As Domain.Validate.IDirty In New Domain.Validate.IDirty() {Company.Addresses, Company.Emails, Company.Employees, Company.Categories, Company.Tags}
                ' Each of the five lists is marked dirty in turn.
                lst.MarkDirty()
            Next

            Return True
        End If

    End Function

    Protected Overrides Sub DeleteEntity()

        'Mark here before the delete process begins
        ' then if it is locked or exceeds the limit of emps/acts
        ' the delete manager will remove it from the RecentEntities
        MyBase.DeleteEntity()

        ' The handlers are attached before Delete is called so both the before and after events
        ' reach this form.
        With New Forms.Dialogs.EntityDeleteManager(Of Company)(New CompanyManager, Me.Company)
            AddHandler .AfterDelete, AddressOf OnEntityDeleted
            AddHandler .BeforeDelete, AddressOf OnEntityBeforeDelete
            .Delete()
        End With

    End Sub

    ''' <summary>
    ''' Reloads from the database only if the Id still exists; otherwise the current data stays and
    ''' a message is shown. The base refresh runs in both cases.
    ''' </summary>
    Protected Overrides Sub RefreshEntity()

        Dim mgr As New CompanyManager

        If mgr.Exists(Me.Company.Id) Then

            Me.Company = mgr.GetCompany(Me.Company.Id)

        Else

            Me.UnableToLoadMessage()

        End If

        MyBase.RefreshEntity()

    End Sub

    ''' <summary>
    ''' Must run after every replacement of Company (constructor, NewEntity, CloneEntity) so that no
    ''' editor or button keeps the old instance.
    ''' </summary>
    Protected Overrides Sub LoadEntity()

        'Set the main entity to be edited and displayed on each tab
        Me.TabSummary.Entity = Me.Company
        Me.CntCompanyGeneralEditor.Company = Me.Company
        Me.CntCompanyContactEditor.Company = Me.Company
        ' The category strip and the tag editor receive the company's lists, not the company
        ' itself.
        Me.CntCategoryStrip.CategoryList = Me.Company.Categories
        Me.CntAddressManager.Entity = Me.Company

        'Setup the toolstrip buttons with a list of entities to behave upon
        Me.TlbEntityBaseCategory.Entities = New List(Of ICategorizable) From {Me.Company}
        ' Printing and category actions take collections; here each holds just this company.
        Me.TlbEntityPrinting.Entities = New EntityCollection(Of Company) From {Me.Company}
        Me.TlbEntityBaseEmail.Emails = Me.Company
        Me.TlbEntityBaseLocalize.Addresses = Me.Company

        Me.CntCommentEditor.Comment = Me.Company
        Me.CntEmployeManager.Entity = Me.Company
        Me.CntTagEditor.Tags = Me.Company.Tags

        MyBase.LoadEntity()

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' A typed view over the base Entity; setting it alone does not rebind the editors until
    ''' LoadEntity runs.
    ''' </summary>
    Public Property Company() As Company
        Get
            Return Entity
        End Get
        Set(ByVal value As Company)
            Entity = value
        End Set
    End Property

    ''' <summary>
    ''' These buttons are built in the constructor; WithEvents lets the Handles clause below bind to
    ''' the category button's event.
    ''' </summary>
    Friend WithEvents TlbEntityBaseCategory As UI.Components.Controls.ContextMenus.ToolStripDropCategoryButton
    Friend WithEvents TlbEntityBaseEmail As ToolStripDropEmailButton
    Friend WithEvents TlbEntityBaseLocalize As ToolStripDropLocalizeButton
    Friend WithEvents TlbEntityExport As System.Windows.Forms.ToolStripButton

#End Region

    Friend WithEvents TlbEntityPrinting As MelraLin.UI.Printing.ToolStripDropCompanyPrintingButton
    Friend WithEvents CntCategoryStrip As UI.Components.Controls.CategoryStrip

#Region "Own Tabchanged Behavior"

    ''' <summary>
    ''' Both branches act only for a company not yet saved whose matching list is still empty.
    ''' </summary>
    Friend Overrides Sub TabChanged(sender As Object, e As EventArgs)

        'Need to open the address Dialog on the addresses tab
        ' if it is a new company and has no address already
        If Me.TabEnitity.SelectedTab Is TabEntityBaseAddresses _
        And Me.Company.IsNew _
        And Me.Company.Addresses.Count = 0 Then

            Me.CntAddressManager.AddEntity()

            'Need to open the CreateEmploye Dialog on the employes tab
            ' is a new company and has no employees already
        ElseIf Me.TabEnitity.SelectedTab Is TabEntityEmployees _
        And Me.Company.IsNew _
        And Me.Company.Employees.Count = 0 Then


            ' Yes saves the company before the employee dialog opens; No sends the user to the
            ' tags tab.
            If MessageBox.Show(My.Resources.CommonLanguage.NewCompanyAddJobMsg,
                               My.Resources.CommonLanguage.MessageBoxQuestion,
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                'First we need to save this
                Me.SaveEntity()

                'Open the Dialog
                Me.CntEmployeManager.AddEntity(New Employee)

            Else

                'Set the tab selected
                Me.TabEnitity.SelectedIndex = TAB_TAGS_INDEX

            End If

        End If

    End Sub

    Private Sub TlbEntityBaseCategory_EditCategoriesButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbEntityBaseCategory.EditCategoriesButtonClicked

        ' Shown modally and disposed by Using once it closes.
        Using frm As New FrmCategoryManager
            frm.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' Marks the edited company dirty whenever the sender reports a dirty-state change.
    ''' </summary>
    Private Sub ExternalFormDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Entity.MarkDirty()

    End Sub

#End Region

    ''' <summary>
    ''' Exports only the current company, wrapped in a one-item collection; the export shortcut
    ''' calls this same method.
    ''' </summary>
    Private Sub TlbEntityExport_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctrl As New ExportController(Of Company) With {
            .Entities = New EntityCollection(Of Company) From {
                Me.Company
            }
        }
        ctrl.ShowExportDialog()
    End Sub
End Class
End Namespace
