' A contact editing form, built on a shared entity-form base, that works on a copy of the given
' contact and drives it through ContactManager. The constructor adds category, email, printing,
' export and localize toolbar buttons and a hidden category strip, then clones the entity and
' calls LoadEntity. LoadEntity hands the same Contact instance to every editor control and toolbar
' button. The save, new, clone, delete and refresh overrides do their contact-specific work around
' the base calls. The toolbar items must exist before LoadEntity runs, because LoadEntity assigns
' to them.
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Interfaces
Imports MelraLin.BLL.Managers
Imports MelraLin.BLL.Extensions
Imports MelraLin.UI.Components.Extensions
Imports MelraLin.UI.Forms.Managers
Imports MelraLin.UI.Forms.Dialogs
Imports MelraLin.UI.Components.Controls
Imports MelraLin.UI.Components.Enums
Imports MelraLin.UI.Export
Imports MelraLin.UI.Printing
Imports MelraLin.UI.Components.Controls.ContextMenus
Imports MelraLin.UI.UserControls.Edit
Imports MelraLin.UI.UserControls.Managers

Namespace Forms.Entities

    Public Class FrmContact

        ''' <summary>
        ''' These tab positions are referenced by index; TabChanged uses TAB_TAGS_INDEX to move the
        ''' user off the jobs tab.
        ''' </summary>
        Public Const TAB_PERSONAL_INDEX As Integer = 1
        Public Const TAB_CONTACT_INDEX As Integer = 2
        Public Const TAB_ADDRESS_INDEX As Integer = 3
        Public Const TAB_JOBS_INDEX As Integer = 4
        Public Const TAB_TAGS_INDEX As Integer = 5
        Public Const TAB_PICTURE_INDEX As Integer = 6
        Public Const TAB_COMMENTS_INDEX As Integer = 7

        Friend WithEvents TlbEntityCategory As ToolStripDropCategoryButton
        Friend WithEvents TlbEntityEmail As ToolStripDropEmailButton
        Friend WithEvents TlbEntityLocalize As ToolStripDropLocalizeButton
        Friend WithEvents TlbEntityPrinting As ToolStripDropContactPrintingButton
        Friend WithEvents TlbEntityExport As ToolStripButton
        Friend WithEvents CntCategoryStrip As CategoryStrip

        ''' <summary>
        ''' A blank Contact goes through the same clone-and-load path as an existing one.
        ''' </summary>
        Public Sub New()
            Me.New(New Contact)
        End Sub

        ''' <summary>
        ''' InitializeComponent runs first because the handlers and toolbar code below refer to
        ''' designer-created controls such as TlbEntityBase and TabEnitity.
        ''' </summary>
        Public Sub New(ByVal ent As Contact)
            InitializeComponent()

            'Add Shortcut Handlers
            AddHandler PrintShortcutPressed, Sub() TlbEntityPrinting.ShowBrowseDialog()
            ' The export shortcut reuses the button's click handler, passing the form as sender.
            AddHandler ExportShortcutPressed, Sub() TlbEntityExport_Clicked(Me, New System.EventArgs)

            'Add Emmediate Controlst
            ToolStripItems.Add(New ToolStripSeparator)

            '*-- EntityBase Specific
            'Category
            TlbEntityCategory = New ToolStripDropCategoryButton
            ToolStripItems.Add(TlbEntityCategory)
            ToolStripItems.Add(New ToolStripSeparator)

            '*-- EntityBase Communications
            'Email
            TlbEntityEmail = New ToolStripDropEmailButton
            ToolStripItems.Add(TlbEntityEmail)

            'Printing
            TlbEntityPrinting = New ToolStripDropContactPrintingButton
            ToolStripItems.Add(TlbEntityPrinting)

            'Export
            TlbEntityExport = New ToolStripButton(My.Resources.CommonLanguage.ExportButton, My.Resources.BitmapResource.user_go, AddressOf TlbEntityExport_Clicked)
            TlbEntityExport.TextImageRelation = TextImageRelation.ImageAboveText
            ToolStripItems.Add(TlbEntityExport)
            ToolStripItems.Add(New ToolStripSeparator)

            'Localize
            TlbEntityLocalize = New ToolStripDropLocalizeButton
            ToolStripItems.Add(TlbEntityLocalize)

            'cnt
            CntCategoryStrip = New CategoryStrip
            ' The strip starts hidden and is docked to the top. Docking recomputes its width and
            ' location, so only the height of 28 from Size takes effect.
            With CntCategoryStrip
                .Parent = Me
                .Size = New System.Drawing.Size(Me.Right, 28)
                .Padding = New System.Windows.Forms.Padding(0, 5, 0, 8)
                .Location = New System.Drawing.Point(0, TlbEntityBase.Bottom)
                .Dock = System.Windows.Forms.DockStyle.Top
                .Hide()
            End With
            Me.Controls.Add(CntCategoryStrip)
            ' The position in the Controls collection relative to TabEnitity decides the strip's
            ' order when WinForms lays out docked controls.
            Me.Controls.SetChildIndex(CntCategoryStrip, Me.Controls.IndexOf(TabEnitity) + 1)

            ' If this returns Nothing, the form falls back to a blank Contact and shows a message,
            ' so LoadEntity always has an object to bind.
            Me.Contact = ent.Clone(New ContactManager)

            If Me.Contact Is Nothing Then
                Me.Contact = New Contact
                Me.ShowNoLongerExistsMessage()
            End If
            LoadEntity()
        End Sub

#Region " Methods "

        ''' <summary>
        ''' Save the Entity
        ''' </summary>
        ''' <remarks>Saves the Entity and calls the base implementation</remarks>
        Protected Overrides Function SaveEntity() As Boolean
            ' The manager save runs before the base implementation, and the base result is what
            ' the caller receives.
            Dim mng As New ContactManager
            mng.Save(Me.Contact)
            Return MyBase.SaveEntity()
        End Function

        Protected Overrides Function NewEntity() As Boolean
            ' When the base declines, the function ends without Return and yields False by
            ' default.
            If MyBase.NewEntity Then
                Me.Contact = New Contact
                LoadEntity()
                Return True
            End If
        End Function

        Protected Overrides Function CloneEntity() As Boolean
            If MyBase.CloneEntity Then
                ' The suffix is joined with a single space. For example, a last name "Smith"
                ' becomes "Smith", a space, then the clone resource text. The dirty marks are
                ' applied after LoadEntity has rebound the controls.
                Me.Contact.MarkNew()
                Me.Contact.Lastname &= Space(1) & My.Resources.CommonLanguage.EntityBaseFormClone
                LoadEntity()
                Me.Contact.MarkDirty()
                ' The copy has no links of its own yet, so every list is saved for it.
                For Each lst As Domain.Validate.IDirty In New Domain.Validate.IDirty() {Contact.Addresses, Contact.Emails, Contact.Jobs, Contact.Categories, Contact.Tags}
                    lst.MarkDirty()
                Next
                Return True
            End If
        End Function

        Protected Overrides Sub DeleteEntity()
            MyBase.DeleteEntity()
            ' The base delete runs first. The delete manager then raises BeforeDelete and
            ' AfterDelete into this form's handlers.
            Dim mng As New EntityDeleteManager(Of Contact)(New ContactManager, Me.Contact)
            AddHandler mng.AfterDelete, AddressOf OnEntityDeleted
            AddHandler mng.BeforeDelete, AddressOf OnEntityBeforeDelete
            mng.Delete()
        End Sub

        ''' <summary>
        ''' Refreshes the Entity
        ''' </summary>
        ''' <remarks>Reloads the current entity when it still exists</remarks>
        Protected Overrides Sub RefreshEntity()
            Dim mng As New ContactManager
            ' The record is reloaded only when it still exists. Otherwise the current object is
            ' kept and a message is shown, and MyBase.RefreshEntity runs in both cases.
            If mng.Exists(Me.Contact.Id) Then
                Me.Contact = mng.GetContact(Me.Contact.Id)
            Else
                Me.UnableToLoadMessage()
            End If
            MyBase.RefreshEntity()
        End Sub

        Protected Overrides Sub LoadEntity()
            Me.TabSummary.Entity = Me.Contact

            CntContactPersonal.Contact = Contact
            CntContactPersonalContact.Contact = Contact
            ' Toolbar buttons that work on collections get a one-item list or collection holding
            ' this contact.
            TlbEntityCategory.Entities = New List(Of ICategorizable)(New ICategorizable() {Me.Contact})
            TlbEntityEmail.Emails = Me.Contact
            TlbEntityLocalize.Addresses = Me.Contact
            TlbEntityPrinting.Entities = New EntityCollection(Of Contact) From {Contact}
            CntCategoryStrip.CategoryList = Me.Contact.Categories

            CntAddressManager.Entity = Me.Contact
            CntPictureEditor.Picture = Me.Contact.Picture
            CntJobManager.Entity = Me.Contact
            CntTagEditor.Tags = Me.Contact.Tags
            CntCommentEditor.Comment = Me.Contact
            ' The base LoadEntity runs after every control has received the contact.
            MyBase.LoadEntity()
        End Sub


#End Region

#Region " Properties "

        Public Property Contact() As Contact
            Get
                ' The CType cast raises InvalidCastException if the base Entity holds a different
                ' type.
                Return CType(Entity, Contact)
            End Get
            Set(ByVal value As Contact)
                Entity = value
            End Set
        End Property

#End Region

#Region " Event Handlers "

        Friend Overrides Sub TabChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' The picture list is loaded only when its tab is opened. VB's And does not
            ' short-circuit, so Contact.Addresses and Contact.Jobs are read on every tab change
            ' that reaches these tests.
            If TabEnitity.SelectedTab Is TabEnitityPicture Then
                CntPictureEditor.LoadPictureList()
            ElseIf (TabEnitity.SelectedTab Is TabEntityAddress) And Me.Contact.IsNew And Me.Contact.Addresses.Count = 0 Then
                Me.CntAddressManager.AddEntity()
            ElseIf (TabEnitity.SelectedTab Is TabEntityJobs) And Me.Contact.IsNew And Me.Contact.Jobs.Count = 0 Then
                If MessageBox.Show(My.Resources.CommonLanguage.NewContactAddJobMsg, My.Resources.CommonLanguage.MessageBoxQuestion, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    ' The contact is saved before the job is added, whatever SaveEntity returns.
                    SaveEntity()
                    CntJobManager.AddEntity(New Job())
                Else
                    ' Declining the prompt moves the selection to the tags tab instead of staying
                    ' on jobs.
                    TabEnitity.SelectedIndex = TAB_TAGS_INDEX
                End If
            End If
        End Sub

        Private Sub TlbEntityBaseCategory_EditCategoriesButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbEntityCategory.EditCategoriesButtonClicked
            ' The Using block disposes the modal category manager once it closes.
            Using frmCM As New FrmCategoryManager
                frmCM.ShowDialog()
            End Using
        End Sub

        Private Sub ExternalFormDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Whatever sender raises this, the whole entity is marked dirty.
            Me.Entity.MarkDirty()
        End Sub

        Private Sub TlbEntityExport_Clicked(ByVal sender As Object, ByVal e As EventArgs)
            ' The export dialog gets a collection holding only this contact.
            Dim exportCtrl As New ExportController(Of Contact) With {
                .Entities = New EntityCollection(Of Contact) From {Contact}
            }
            exportCtrl.ShowExportDialog()
        End Sub

        Private Sub CntPictureEditor_PictureChanged(sender As Object, e As EventArgs) Handles CntPictureEditor.PictureChanged
            ' Contact is checked for Nothing before the editor's picture is copied onto it.
            If Contact IsNot Nothing Then _
                Contact.Picture = CntPictureEditor.Picture
        End Sub

        Private Sub CntPictureEditor_AddNewPictureClicked(sender As Object, e As EventArgs) Handles CntPictureEditor.AddNewPictureClicked
            Dim mng As New EntityFormManager
            ' The new picture form is prefilled with the contact's full name as the picture name.
            Dim frm As FrmPicture = mng.NewEntityBaseForm(New Picture With {.Name = Contact.FullName})
            ' The editor takes the saved picture only when the picture form raises EntitySaved.
            ' After the dialog closes, the list is reloaded whether or not a save happened.
            AddHandler frm.EntitySaved, Sub()
                                            CntPictureEditor.Picture = frm.Picture
                                            CntPictureEditor.LoadPicture()
                                        End Sub
            frm.ShowDialog()
            CntPictureEditor.LoadPictureList()
        End Sub

#End Region

    End Class

End Namespace
