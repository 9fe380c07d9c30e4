Imports System.ComponentModel
Imports MelraLin.Domain.BaseClasses.ImportExport.Helpers
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Validate
Imports MelraLin.Domain.Entities.Interfaces
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.UI.Forms.Signing
Imports MelraLin.UI.Settings

Namespace Forms.Entities
Public Class FrmEntity
    Public Event EntitySaved(ByVal sender As Object, ByVal e As EventArgs)
    Public Event EntityRefeshed(ByVal sender As Object, ByVal e As EventArgs)
    Public Event EntityDeleted(ByVal sender As Object, ByVal e As EventArgs)
    Public Event EntityBeforeDelete(ByVal sender As Object, ByVal e As EventArgs)
    Public Event EntityNew(ByVal sender As Object, ByVal e As EventArgs)
    Public Event EntityClone(ByVal sender As Object, ByVal e As EventArgs)
    Public Event EntityDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event EntityValidatingFailed(ByVal sender As Object, ByVal e As EventArgs)

    Protected Event PrintShortcutPressed(ByVal sender As Object, ByVal e As EventArgs)
    Protected Event ExportShortcutPressed(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The summary tab is always the first tab. TAB_DEFAULT_INDEX is the first tab a derived form
    ''' adds.
    ''' </summary>
    Public Const TAB_SUMMARY_INDEX As Integer = 0
    Public Const TAB_DEFAULT_INDEX As Integer = 1

#Region "Images"

    Private _newImage As Bitmap = My.Resources.BitmapResource.default_image
    <Category("Images")> _
    <Description("Specifies the new image.")> _
    Public Property NewImage() As Bitmap
        Get
            Return _newImage
        End Get
        Set(ByVal value As Bitmap)
            _newImage = value
            OnImageChanged()
        End Set
    End Property

    Private _cloneImage As Bitmap = My.Resources.BitmapResource.disk_clone
    <Category("Images")> _
    <Description("Specifies the clone image.")> _
    Public Property CloneImage() As Bitmap
        Get
            Return _cloneImage
        End Get
        Set(ByVal value As Bitmap)
            _cloneImage = value
            OnImageChanged()
        End Set
    End Property

    Private _saveImage As Bitmap = My.Resources.BitmapResource.disk
    <Category("Images")> _
    <Description("Specifies the save image.")> _
    Public Property SaveImage() As Bitmap
        Get
            Return _saveImage
        End Get
        Set(ByVal value As Bitmap)
            _saveImage = value
            OnImageChanged()
        End Set
    End Property

    Private _saveAsImage As Bitmap = My.Resources.BitmapResource.disk_black
    <Category("Images")> _
    <Description("Specifies the save as image.")> _
    Public Property SaveAsImage() As Bitmap
        Get
            Return _saveAsImage
        End Get
        Set(ByVal value As Bitmap)
            _saveAsImage = value
            OnImageChanged()
        End Set
    End Property

    Private _deleteImage As Bitmap = My.Resources.BitmapResource.default_image
    <Category("Images")> _
    <Description("Specifies the delete image.")> _
    Public Property DeleteImage() As Bitmap
        Get
            Return _deleteImage
        End Get
        Set(ByVal value As Bitmap)
            _deleteImage = value
            OnImageChanged()
        End Set
    End Property

    Private _refreshImage As Bitmap = My.Resources.BitmapResource.page_refresh
    <Category("Images")> _
    <Description("Specifies the refresh image.")> _
    Public Property RefreshImage() As Bitmap
        Get
            Return _refreshImage
        End Get
        Set(ByVal value As Bitmap)
            _refreshImage = value
            OnImageChanged()
        End Set
    End Property

    ''' <summary>
    ''' These images must be set to the Toolstripbuttons manually. This will 
    ''' automaticly do the job in the Visual Studio IDE.
    ''' </summary>
    Private Sub OnImageChanged()
        ' All six buttons are refreshed whenever any one image changes.
        Me.TlbEntityBaseNew.Image = _newImage
        Me.TlbEntityBaseClone.Image = _cloneImage
        Me.TlbEntityBaseSave.Image = _saveImage
        Me.TlbEntityBaseDelete.Image = _deleteImage
        Me.TlbEntityBaseRefresh.Image = _refreshImage
        Me.TlbEntityBaseSaveAndClose.Image = _saveAsImage
    End Sub

#End Region

    'Entities in this application have a name. This name must be translated. It will
    'be so that developers of entities must include their own .resx file. This way the
    'translator knows which entity is translated. Previously this was done by hardcoding
    'the entity name, but this prevents developers from adding their own entities. The
    'entity base names are added to the newly generated language file and have
    'to be set once in the constructor.
    Private _EntityBaseName As String

    ''' <summary>
    ''' LoadEntity uses this in the form title, so it must be set before the first load.
    ''' </summary>
    <Category("Appearance")> _
    <Description("Specifies the EntityBase name in the upper bar.")> _
    <Localizable(True)> _
    Public Property EntityBaseName() As String
        Get
            Return _EntityBaseName
        End Get
        Set(ByVal value As String)
            _EntityBaseName = value
        End Set
    End Property

    'The following events will be raised in the appropriate proc. of this class. This way
    'events in the presenter can be subscribed and the view model updated.

    Private WithEvents _Entity As EntityBase

    Public Property Entity() As EntityBase
        Get
            Return _Entity
        End Get
        Set(ByVal value As EntityBase)
            ' Because _Entity is WithEvents, assigning it moves the PropertyChanged and
            ' DirtyStateChanged handlers from the old entity to the new one. Assigning does not
            ' reload the form; LoadEntity must be called for that.
            _Entity = value
        End Set
    End Property

    Protected Overridable Sub EntityPropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _Entity.PropertyChanged

    End Sub

    Private _allowClone As Boolean = True
    Public Property AllowClone() As Boolean
        Get
            Return _allowClone
        End Get
        Set(ByVal value As Boolean)
            _allowClone = value
            ' The keyboard shortcuts check the same flag, so hiding the button also disables its
            ' shortcut.
            TlbEntityBaseClone.Visible = AllowClone
        End Set
    End Property

    Private _allowNew As Boolean = True
    Public Property AllowNew() As Boolean
        Get
            Return _allowNew
        End Get
        Set(ByVal value As Boolean)
            _allowNew = value
            TlbEntityBaseNew.Visible = AllowNew
        End Set
    End Property

    Private _allowSave As Boolean = True
    Public Property AllowSave() As Boolean
        Get
            Return _allowSave
        End Get
        Set(ByVal value As Boolean)
            _allowSave = value
            TlbEntityBaseSave.Visible = AllowSave
        End Set
    End Property

    Private _allowDelete As Boolean = True
    Public Property AllowDelete() As Boolean
        Get
            Return _allowDelete
        End Get
        Set(ByVal value As Boolean)
            _allowDelete = value
            TlbEntityBaseDelete.Visible = AllowDelete
        End Set
    End Property

    'Get all item collections in this tab.
    Public ReadOnly Property ToolStripItems As ToolStripItemCollection
        Get
            Return TlbEntityBase.Items
        End Get
    End Property

    'Get all item collections in this tab.
    Public ReadOnly Property StatusStripItems As ToolStripItemCollection
        Get
            Return StaEntityBase.Items
        End Get
    End Property

    Public Sub OnEntitySaved()
        RaiseEvent EntitySaved(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' This overload has the standard event-handler signature so it can be attached directly to
    ''' another object's event.
    ''' </summary>
    Public Sub OnEntityDeleted(ByVal sender As Object, ByVal e As System.EventArgs)
        OnEntityDeleted()
    End Sub

    Public Sub OnEntityDeleted()
        RaiseEvent EntityDeleted(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' This overload has the standard event-handler signature so it can be attached directly to
    ''' another object's event.
    ''' </summary>
    Public Sub OnEntityBeforeDelete(ByVal sender As Object, ByVal e As System.EventArgs)
        OnEntityBeforeDelete()
    End Sub

    Public Sub OnEntityBeforeDelete()
        RaiseEvent EntityBeforeDelete(Me, New System.EventArgs)
    End Sub

    Public Sub OnEntityNew()
        RaiseEvent EntityNew(Me, New System.EventArgs)
    End Sub

    Public Sub OnEntityClone()
        RaiseEvent EntityClone(Me, New System.EventArgs)
    End Sub

    Public Sub OnEntityRefreshed()
        RaiseEvent EntityRefeshed(Me, New System.EventArgs)
    End Sub

    Public Sub OnEntityDirtyStateChanged()
        RaiseEvent EntityDirtyStateChanged(Me, New System.EventArgs)
    End Sub

    Public Sub OnEntityValidatingFailed()
        RaiseEvent EntityValidatingFailed(Me, New System.EventArgs)
    End Sub

    'Keep track of the Entity base IsDirty property.
    Private Sub DirtyStateChanged() Handles _Entity.DirtyStateChanged
        ' The indicator is visible only while the current entity reports IsDirty.
        Me.StaEntityBaseIsDirty.Visible = _Entity.IsDirty()
        OnEntityDirtyStateChanged()
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent so the image property values replace the button images
        ' loaded from resources.
        OnImageChanged()
    End Sub

    ''' <summary>
    ''' The base version does not persist anything. It reloads, marks clean, raises EntitySaved and
    ''' returns True. FormClosing and Save-and-close use the return value: False keeps the form
    ''' open.
    ''' </summary>
    Protected Overridable Function SaveEntity() As Boolean Handles TlbEntityBaseSave.Click
        'This is very important. Only when the entity is set to not dirty the isDirty message
        'will disappear. That is why MarkClean and OnDirtyStateChanged are called here after
        'a save.
        LoadEntity()
        ' Raised after LoadEntity, so subscribers see a clean entity and an updated title.
        OnEntitySaved()
        Return True
    End Function

    ''' <summary>
    ''' Also runs after EntityDeleted, so a deleted record is replaced by a new one. The
    ''' unsaved-data question is asked first either way.
    ''' </summary>
    Protected Overridable Function NewEntity() As Boolean Handles TlbEntityBaseNew.Click, Me.EntityDeleted
        Dim state As Boolean = False
        Dim c As DialogResult = New DirtyHelper().ShowUnsavedDataDialog(Configuration.ApplicationMessageUnsavedData, Entity.IsDirty())

        ' Only Yes and No are handled. Any other answer leaves state False, so the tabs are not
        ' reset and False is returned. EntityNew is raised in every case.
        If c = Windows.Forms.DialogResult.No Then
            state = True
        ElseIf c = Windows.Forms.DialogResult.Yes Then
            state = SaveEntity()
        End If

        If state Then
            ResetTabControl()
        End If

        OnEntityNew()
        Return state
    End Function

    Protected Overridable Function CloneEntity() As Boolean Handles TlbEntityBaseClone.Click
        Dim state As Boolean = False
        Dim c As DialogResult = New DirtyHelper().ShowUnsavedDataDialog(Configuration.ApplicationMessageUnsavedData, Entity.IsDirty())

        If c = Windows.Forms.DialogResult.No Then
            state = True
        ElseIf c = Windows.Forms.DialogResult.Yes Then
            state = SaveEntity()
        End If

        If state Then
            ResetTabControl()
        End If

        OnEntityClone()
        Return state
    End Function

    Protected Overridable Sub DeleteEntity() Handles TlbEntityBaseDelete.Click

    End Sub

    Protected Overridable Sub RefreshEntity() Handles TlbEntityBaseRefresh.Click
        ' Subscribers hear about the refresh before LoadEntity, so they can reload the entity
        ' before the title and summary are rebuilt.
        OnEntityRefreshed()

        LoadEntity()

        ' LoadEntity always marks the entity clean. An unsaved record is marked dirty again so
        ' closing or replacing it still asks about unsaved data.
        If Entity.IsNew() Then
            Entity.MarkDirty()
        End If
    End Sub

    Protected Overridable Sub LoadEntity()
        ' An Id of 0 means the record has not been saved. Delete and Refresh stay disabled until
        ' it has an Id. For Id 42 the title gets "(42)" after the name and ToString.
        If Entity.Id <> 0 Then
            Dim myId As String = String.Format("({0})", Entity.Id)
            Me.Text = String.Format(My.Resources.CommonLanguage.EntityBaseFormTitle, _EntityBaseName, Entity.ToString, myId)
            Me.TlbEntityBaseDelete.Enabled = True
            Me.TlbEntityBaseRefresh.Enabled = True
        Else
            Me.Text = String.Format(My.Resources.CommonLanguage.EntityBaseFormTitleNew, _EntityBaseName)
            Me.TlbEntityBaseDelete.Enabled = False
            Me.TlbEntityBaseRefresh.Enabled = False
        End If

        Me.TabSummary.Entity = Entity
        Me.TabSummary.LoadSummary()

        ' Only New and Delete visibility is reapplied on each load. Save and Clone visibility
        ' changes only through their setters.
        Me.TlbEntityBaseNew.Visible = AllowNew
        Me.TlbEntityBaseDelete.Visible = AllowDelete

        'This code must occur after LoadSummary, since RtbNotes and RtbDescription are
        'dirty after setting their text.
        Entity.MarkClean()
        Entity.OnDirtyStateChanged()
    End Sub

    Protected Sub ResetTabControl()
        ' Index 1 exists only when a derived form has added a tab after the summary tab.
        If Me.TabEnitity.TabCount > 1 Then
            Me.TabEnitity.SelectedIndex = TAB_DEFAULT_INDEX
        End If
    End Sub

    Protected Sub ShowNoLongerExistsMessage()
        ' Uses Entity.ToString, so Entity must be assigned before this is called.
        MessageBox.Show(String.Format(My.Resources.CommonLanguage.OpeningEntityNoLongerExists, Entity.ToString), My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Protected Sub UnableToLoadMessage()
        MessageBox.Show(String.Format(My.Resources.CommonLanguage.UnableToLoadEntity, Entity.ToString), My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' This method overides the default Built-in 'Show' method and will immediately
    ''' swich to the tab that was last opened.
    ''' </summary>
    ''' <param name="startTab"> The tab that will receive focus after the form is loaded.</param>
    ''' <remarks>Do not use the standard show method anymore!</remarks>
    Public Overloads Sub Show(ByVal startTab As Integer)
        ' The index is set before Show so that FrmEntity_Load sees the requested tab.
        Me.TabEnitity.SelectedIndex = startTab
        Me.Show()
    End Sub

    ''' <summary>
    ''' This method overides the default Built-in 'ShowDialog' method and will immediately
    ''' swich to the tab that was last opened.
    ''' </summary>
    ''' <param name="startTab"> The tab that will receive focus after the form is loaded.</param>
    ''' <remarks>Do not use the standard show method anymore!</remarks>
    Public Overloads Sub ShowDialog(ByVal startTab As Integer)
        Me.TabEnitity.SelectedIndex = startTab
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' In the built in 'TabChanged' handler method there is always a check to check wheter
    ''' a given Tabpage is null. If so, the event will simply not be raised. Since the 
    ''' designer does not like assigning controls at design time - and <c>code-behind</c> 
    ''' while doing so - an event handler is used.
    ''' </summary>
    ''' <param name="sender"> The control.</param>
    ''' <param name="e"> System.EventArgs.</param>
    ''' <remarks>There is no need to override this method.</remarks>
    Friend Overridable Sub TabChanged_Handler(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabEnitity.SelectedIndexChanged
        ' TabChanged is only called with a selected tab, so overrides need no null check.
        If Me.TabEnitity.SelectedTab IsNot Nothing Then
            TabChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' In this method the tabchanged event is handled. This method can be overriden to
    ''' execute code for each tabpage. When the tabs are switched the tabs can contain a 
    ''' summary or detail screen.
    ''' </summary>
    ''' <param name="sender"> The control.</param>
    ''' <param name="e"> System.EventArgs.</param>
    ''' <remarks>Do not check whether the TabEnitity.SelectedTab Is Nothing.</remarks>
    Friend Overridable Sub TabChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Public Sub ShowPropertyWindow()
        Dim viewer As New MelraLin.UI.Components.PropertyViewer.PropertyViewer
        Entity.MarkDirty()
        viewer.SelectedObject = Entity
        viewer.ShowDialog()
        LoadEntity()
        ' LoadEntity has just marked the entity clean. Marking it dirty again keeps the unsaved
        ' prompt for any edits made in the property viewer.
        Entity.MarkDirty()
    End Sub

    ''' <summary>
    ''' This method handles what happens when the form is closing. First the IsDirty
    ''' property is checked. If it's false then the form is immidiatly closed. If it's
    ''' true the user is asked if they really want to close the form or they have to
    ''' save their data.
    ''' </summary>
    ''' <param name="sender"> The control.</param>
    ''' <param name="e"> FormClosingEventArgs.</param>
    Private Sub FrmEntity_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim c As DialogResult = New DirtyHelper().ShowUnsavedDataDialog(Configuration.ApplicationMessageUnsavedData, Entity.IsDirty())

        'Other options, such as saving cancelled will take the user back
        'to the form.
        If c = Windows.Forms.DialogResult.No Then
            e.Cancel = False
        ElseIf c = Windows.Forms.DialogResult.Yes Then
            ' The form closes only when SaveEntity returns True. Otherwise it stays open with the
            ' data still present.
            If SaveEntity() Then
                e.Cancel = False
            Else
                e.Cancel = True
            End If

        ElseIf c = Windows.Forms.DialogResult.Cancel Then
            e.Cancel = True
        End If

    End Sub

    Private Sub CloseAfterSaving(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
        RemoveHandler EntitySaved, AddressOf CloseAfterSaving
    End Sub

    ''' <summary>
    ''' This method handles all shortcuts.
    ''' </summary>
    ''' <param name="sender"> The control.</param>
    ''' <param name="e"> The KeyEventArgs. These args give data about the shortcut the user
    ''' pressed.</param>
    Private Sub FrmEntity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Shift is tested before the plain Ctrl+S branch, and Ctrl+Shift+N is tested before
        ' Ctrl+N, because the New branch never looks at Shift. When AllowClone is False,
        ' Ctrl+Shift+N falls through to NewEntity. KeyPreview is set in the designer so these keys
        ' reach the form before the focused control.
        If ((AllowSave AndAlso e.Shift = True) And e.Control = True) And e.KeyCode = System.Windows.Forms.Keys.S Then
            SaveEntity()
            ' Close runs whatever SaveEntity returns, and FrmEntity_FormClosing then decides
            ' whether the form really closes.
            Me.Close()

        ElseIf ((AllowSave AndAlso e.Shift = False) And e.Control = True) And e.KeyCode = System.Windows.Forms.Keys.S Then
            SaveEntity()

        ElseIf ((AllowClone AndAlso e.Control = True) And e.Shift = True) And e.KeyCode = System.Windows.Forms.Keys.N Then
            CloneEntity()

        ElseIf ((AllowNew AndAlso e.Control = True) And e.KeyCode = System.Windows.Forms.Keys.N) Then
            NewEntity()

        ElseIf ((AllowDelete AndAlso e.Control = True) And e.KeyCode = System.Windows.Forms.Keys.Delete) Then
            DeleteEntity()

        ElseIf e.Control = True And e.KeyCode = Keys.P Then
            RaiseEvent PrintShortcutPressed(Me, New System.EventArgs)

        ElseIf e.Control = True And e.KeyCode = Keys.E Then
            RaiseEvent ExportShortcutPressed(Me, New System.EventArgs)

        ElseIf My.Application.DebugMode AndAlso e.KeyCode = Keys.F12 Then
            ShowPropertyWindow()

        ElseIf Not Entity.IsNew AndAlso e.KeyCode = Keys.F5 Then
            RefreshEntity()

        End If
    End Sub

    ''' <summary>
    ''' Every status label added to the strip gets the left etched border, including labels a
    ''' derived form adds through StatusStripItems.
    ''' </summary>
    Private Sub StaEntityBase_ItemAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemEventArgs) Handles StaEntityBase.ItemAdded
        If TypeOf e.Item Is ToolStripStatusLabel Then
            Dim label As ToolStripStatusLabel = e.Item
            label.Padding = New Padding(5, 0, 0, 0)
            label.Margin = New Padding(0, 0, 0, 0)
            label.BorderSides = ToolStripStatusLabelBorderSides.Left
            label.BorderStyle = Border3DStyle.Etched
        End If
    End Sub

    Private Sub FrmEntity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' TabChanged runs here so overrides also run for the starting tab. If ResetTabControl then
        ' changes the index, it runs a second time through TabChanged_Handler.
        TabChanged(Me, e)

        ' Index 0 is the summary tab. If the form opens on it and detail tabs exist, it moves to
        ' tab 1, so Show(0) still ends on the first detail tab.
        If Me.TabEnitity.SelectedIndex = TAB_SUMMARY_INDEX Then
            ResetTabControl()
        End If
    End Sub

    Private Sub TlbEntityBaseSaveAndClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbEntityBaseSaveAndClose.Click
        ' Close still goes through FrmEntity_FormClosing, which asks again only if the entity is
        ' still dirty.
        If SaveEntity() Then Me.Close()
    End Sub

    Private Sub TlbEntityBaseNewCloneClone_Click(ByVal sender As Object, ByVal e As EventArgs)
        CloneEntity()
    End Sub
End Class
End Namespace
