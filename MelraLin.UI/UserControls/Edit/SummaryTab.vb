' Shows one entity as a property list, an optional picture in a split panel, an optional category
' strip, and a tab control. The first tab is kept, and pages for tags, comment, location, each job
' and employees are rebuilt on every LoadSummary. Setting Entity only passes it to the list and
' raises EntityChanged, so callers call LoadSummary to redraw. Edit requests from the picture and
' the added pages all go through EntityPropertiesRequested. It opens a form from EntityFormPool,
' and when that form saves, the entity is cloned, reassigned and the summary reloaded.
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Interfaces
Imports MelraLin.UI.Components.Controls
Imports MelraLin.UI.Components.Controls.ExtendedBasis
Imports MelraLin.UI.Components.Controls.TabPages
Imports MelraLin.UI.Controls.TabPages
Imports MelraLin.UI.Common.Extern
Imports MelraLin.UI.Forms.Entities
Imports MelraLin.UI.Panels.Entities
Imports MelraLin.BLL.Extensions
Imports MelraLin.UI.Components.GoogleMaps
Imports MelraLin.UI.Settings

Namespace UserControls.Edit
    Public Class SummaryTab


#Region " Fields "

        ''' <summary>
        ''' Indexes into ImgTabs; they only hold while the constructor adds the images in this same
        ''' order (IMG_NONE first, IMG_TAG last).
        ''' </summary>
        Private Const IMG_NONE As Integer = 0
        Private Const IMG_USER As Integer = 1
        Private Const IMG_MAP As Integer = 2
        Private Const IMG_COMMENT As Integer = 3
        Private Const IMG_COMPANY As Integer = 4
        Private Const IMG_JOB As Integer = 5
        Private Const IMG_EMPLOYE As Integer = 6
        Private Const IMG_TAG As Integer = 7

        ''' <summary>
        ''' Both flags start off, so LoadSummary shows no picture or categories until a caller turns
        ''' them on.
        ''' </summary>
        Private _showPicture As Boolean = False
        Private _showCategories As Boolean = False

#End Region

#Region "Constructor"

        Public Sub New()
            InitializeComponent()
            Me.DoubleBuffered = True
            ' Add order must stay aligned with the IMG_ constants above, since pages pick their
            ' icon by index.
            ImgTabs.Images.Add(My.Resources.BitmapResource.script_palette_gray)
            ImgTabs.Images.Add(My.Resources.BitmapResource.user)
            ImgTabs.Images.Add(My.Resources.BitmapResource.map)
            ImgTabs.Images.Add(My.Resources.BitmapResource.comment)
            ImgTabs.Images.Add(My.Resources.BitmapResource.building)
            ImgTabs.Images.Add(My.Resources.BitmapResource.note)
            ImgTabs.Images.Add(My.Resources.BitmapResource.group_company)
            ImgTabs.Images.Add(My.Resources.BitmapResource.tag_blue)

            TabSummaryList.ImageIndex = IMG_NONE

            ' The picture shares the tab pages' dispatch, with PicSummary as the sender.
            AddHandler PicSummary.DoubleClick, AddressOf EntityPropertiesRequested
        End Sub

#End Region

#Region " Properties "

        Private WithEvents _EntityBase As EntityBase

        Public Event EntityChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Public Property Entity() As EntityBase
            Get
                Return _EntityBase
            End Get
            Set(ByVal value As EntityBase)
                ' Only the list gets the new entity here; tabs, picture and categories keep
                ' showing the old one until LoadSummary runs. EntityChanged fires even when the
                ' same instance is assigned.
                _EntityBase = value
                LstSummary.Entity = _EntityBase
                Me.OnEntityChanged()
            End Set
        End Property

        ''' <summary>
        ''' Passed to each tab page's constructor, so a change only shows on pages built by the next
        ''' LoadSummary.
        ''' </summary>
        <System.ComponentModel.Browsable(True)> _
        Public Property ShowEditControls As Boolean = True

        <System.ComponentModel.Browsable(True)> _
        Public Property ShowPicture() As Boolean
            Get
                Return _showPicture
            End Get
            Set(ByVal show As Boolean)
                ' Turning off collapses the picture panel at once. Turning on shows a picture only
                ' for an IPictureable entity that has one.
                _showPicture = show
                If Not _showPicture Then
                    LoadPicture(Nothing)
                Else
                    If TypeOf Entity Is IPictureable Then
                        LoadPicture(CType(Entity, IPictureable))
                    End If
                End If
            End Set
        End Property

        <System.ComponentModel.Browsable(True)> _
        Public Property ShowCategories() As Boolean
            Get
                Return _showCategories
            End Get
            Set(ByVal show As Boolean)
                ' Turning on does not force the strip visible: LoadCategories still hides it when
                ' the entity has no categories.
                _showCategories = show
                If Not _showCategories Then
                    CntCategoryStrip.Visible = False
                Else
                    If TypeOf Entity Is ICategorizable Then
                        LoadCategories(CType(Entity, ICategorizable))
                    End If
                End If
            End Set
        End Property

        <System.ComponentModel.Browsable(True)> _
        Public Property ShowGridlines() As Boolean
            Get
                Return LstSummary.GridLines
            End Get
            Set(ByVal show As Boolean)
                LstSummary.GridLines = show
            End Set
        End Property

        ''' <summary>
        ''' LoadPicture resets this splitter to the configured distance each time a picture is
        ''' shown, so callers' changes last only until then.
        ''' </summary>
        Public ReadOnly Property PictureSplitter() As SplitContainer
            Get
                Return SpcSummary
            End Get
        End Property

        Public Property EntityFormPool As EntityFormManager

        Public Property EntityPanelPool As EntityListManager
#End Region

#Region " Methods "


        ''' <summary>
        ''' Raised with Nothing as the EventArgs, so handlers must not read e.
        ''' </summary>
        Public Sub OnEntityChanged()
            RaiseEvent EntityChanged(Me, Nothing)
        End Sub

        ''' <summary>
        ''' The pair of sender type and entity type picks the form page. For example, a comment page
        ''' opens Description for a Contact but Overview for a Company. Pairs not listed, such as a
        ''' comment page on a Job, exit without opening anything.
        ''' </summary>
        Private Sub EntityPropertiesRequested(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim frm As FrmEntity
            If TypeOf sender Is CommentTabPage And TypeOf Entity Is Contact Then
                frm = EntityFormPool.NewEntityBaseForm(Entity)
                frm.Show(EntityFormPage.Description)
            ElseIf TypeOf sender Is CommentTabPage And TypeOf Entity Is Company Then
                frm = EntityFormPool.NewEntityBaseForm(Entity)
                frm.Show(EntityFormPage.Overview)
            ElseIf TypeOf sender Is PictureBoxAutoSize And TypeOf Entity Is Contact Then
                frm = EntityFormPool.NewEntityBaseForm(Entity)
                frm.Show(EntityFormPage.Overview)
            ElseIf TypeOf sender Is LocationTabPage And TypeOf Entity Is Contact Then
                frm = EntityFormPool.NewEntityBaseForm(Entity)
                frm.Show(EntityFormPage.Location)
            ElseIf TypeOf sender Is LocationTabPage And TypeOf Entity Is Company Then
                frm = EntityFormPool.NewEntityBaseForm(Entity)
                frm.Show(EntityFormPage.Location)
            ElseIf TypeOf sender Is TagTabPage And TypeOf Entity Is Contact Then
                frm = EntityFormPool.NewEntityBaseForm(Entity)
                frm.Show(EntityFormPage.Tag)
            ElseIf TypeOf sender Is TagTabPage And TypeOf Entity Is Company Then
                frm = EntityFormPool.NewEntityBaseForm(Entity)
                frm.Show(EntityFormPage.Tag)
            ElseIf TypeOf sender Is SummaryTabPage Then
                frm = EntityFormPool.NewEntityBaseForm(CType(sender, SummaryTabPage).Entity)
                If TypeOf frm Is FrmJob Then
                    CType(frm, FrmJob).ParentContact = CType(Entity, Contact)
                ElseIf TypeOf frm Is FrmEmployee Then
                    CType(frm, FrmEmployee).ParentCompany = CType(Entity, Company)
                End If
                frm.Show()
            ElseIf TypeOf sender Is EmployeeTabPage Then
                frm = EntityFormPool.NewEntityBaseForm(Entity)
                frm.Show(EntityFormPage.Employee)
            Else
                Exit Sub
            End If

            ' A new handler is attached to each opened form. Cloning and reassigning gives the
            ' list a fresh instance and raises EntityChanged before the tabs are rebuilt.
            AddHandler frm.EntitySaved, Sub()
                                            ' A summary cleared meanwhile stays empty.
                                            If Entity Is Nothing Then Return
                                            Entity = Entity.Clone()
                                            LoadSummary()
                                        End Sub

            ' Moves focus forward from this control, wrapping around, after the form opens.
            SelectNextControl(Me, True, True, True, True)

        End Sub

        ''' <summary>
        ''' Tabs are cleared before anything is added, so repeated loads do not pile up pages. The
        ''' icon is updated even when Entity is Nothing, which resets it to IMG_NONE. Layout is
        ''' suspended so the page changes are drawn once.
        ''' </summary>
        Public Sub LoadSummary()
            Me.SuspendLayout()
            ClearTabPages()

            LoadEntityIcon()
            If Entity IsNot Nothing Then
                LstSummary.LoadSummary()
                If ShowPicture And TypeOf Entity Is IPictureable Then
                    LoadPicture(CType(Entity, IPictureable))
                Else
                    LoadPicture(Nothing)
                End If

                ' With ShowCategories on and an entity that is not ICategorizable, the strip is
                ' left as the previous load set it.
                If ShowCategories And TypeOf Entity Is ICategorizable Then
                    LoadCategories(CType(Entity, ICategorizable))
                End If

                'Dissplay Tabs
                If TypeOf Entity Is ITagable Then
                    AddTagTab(CType(Entity, ITagable))
                End If
                If TypeOf Entity Is ICommentable Then
                    AddCommentTab(CType(Entity, ICommentable))
                End If
                If TypeOf Entity Is IAddressable Then
                    AddLocationTab(CType(Entity, IAddressable))
                End If
                If TypeOf Entity Is Contact Then
                    ' A Contact is read through IJobable; zero jobs adds no job page.
                    For Each jobItem As Job In CType(Entity, IJobable).Jobs
                        AddJobTab(jobItem)
                    Next
                End If
                If TypeOf Entity Is Company Then
                    AddEmployeTab(CType(Entity, Company))
                End If
            End If

            Me.ResumeLayout()
        End Sub

        ''' <summary>
        ''' Assigning Nothing raises EntityChanged, and LoadEntityIcon then falls to the IMG_NONE
        ''' branch.
        ''' </summary>
        Public Sub ClearSummary()
            Entity = Nothing
            LstSummary.Items.Clear()
            ClearTabPages()
            CntCategoryStrip.Clear()
            LoadEntityIcon()
            LoadPicture(Nothing)
        End Sub

        Private Sub ClearTabPages()
            ' Keeps the first page and disposes the rest. Disposing a TabPage removes it from the
            ' collection, so the count drops each pass until one page is left.
            Do While TabSummary.TabPages.Count <> 1
                TabSummary.TabPages(1).Dispose()
            Loop
        End Sub

        Private Sub LoadPicture(ByVal ent As IPictureable)
            ' The panel opens only when both the entity and its Picture exist; otherwise it
            ' collapses and the image is cleared.
            If ent IsNot Nothing AndAlso ent.Picture IsNot Nothing Then
                SpcSummary.Panel2Collapsed = False
                SpcSummary.SplitterDistance = Configuration.ApplicationSummarySplitterDistance
                PicSummary.Image = ent.Picture.Picture
            Else
                SpcSummary.Panel2Collapsed = True
                PicSummary.Image = Nothing
            End If
        End Sub

        Private Sub LoadCategories(ByVal ent As ICategorizable)
            ' Empty category lists hide the strip but are still assigned, so the strip holds the
            ' current list either way.
            CntCategoryStrip.Visible = ent.Categories.Count <> 0
            CntCategoryStrip.CategoryList = ent.Categories
        End Sub

        Private Sub LoadEntityIcon()
            ' The index is only written when it differs from the current one. Other entity types
            ' keep whatever icon was last set; for example, a Company shown after a Contact moves
            ' the index from 1 to 4.
            Dim tempImageIndex As Integer = TabSummaryList.ImageIndex
            If TypeOf Entity Is Contact And tempImageIndex <> IMG_USER Then
                TabSummaryList.ImageIndex = IMG_USER
            ElseIf TypeOf Entity Is Company And tempImageIndex <> IMG_COMPANY Then
                TabSummaryList.ImageIndex = IMG_COMPANY
            ElseIf TypeOf Entity Is Job And tempImageIndex <> IMG_JOB Then
                TabSummaryList.ImageIndex = IMG_JOB
            ElseIf Entity Is Nothing Then
                TabSummaryList.ImageIndex = IMG_NONE
            End If
        End Sub

        Private Function AddTagTab(ByVal ent As ITagable) As TabPage

            ' The page is always created and returned but only added and wired when tags exist;
            ' LoadSummary ignores the return value.
            Dim jobPge As New TagTabPage(ShowEditControls)
            If ent.Tags.Count <> 0 Then
                jobPge.Tags = ent
                jobPge.ImageIndex = IMG_TAG
                jobPge.EntityPanelPool = EntityPanelPool
                TabSummary.TabPages.Add(jobPge)
                AddHandler jobPge.EditTagClicked, AddressOf EntityPropertiesRequested
            End If
            Return jobPge

        End Function

        Private Function AddLocationTab(ByVal ent As IAddressable) As TabPage

            Dim jobPge As New LocationTabPage(ShowEditControls)
            ' Needs a default address that StaticMap.Map.HasEnoughData accepts; otherwise no map
            ' page is shown.
            If ent.DefaultAddress IsNot Nothing AndAlso StaticMap.Map.HasEnoughData(ent.DefaultAddress) Then
                jobPge.Address = ent
                jobPge.ImageIndex = IMG_MAP
                TabSummary.TabPages.Add(jobPge)
                AddHandler jobPge.EditCommentClicked, AddressOf EntityPropertiesRequested
            End If
            Return jobPge

        End Function

        Private Function AddCommentTab(ByVal ent As ICommentable) As TabPage

            Dim jobPge As New CommentTabPage(ShowEditControls)
            ' A comment that is empty or only whitespace adds no page.
            If Not String.IsNullOrWhiteSpace(ent.Comment) Then
                jobPge.Comment = ent
                jobPge.ImageIndex = IMG_COMMENT
                TabSummary.TabPages.Add(jobPge)
                AddHandler jobPge.EditCommentClicked, AddressOf EntityPropertiesRequested
            End If
            Return jobPge

        End Function

        Private Function AddJobTab(ByVal ent As Job) As TabPage

            Dim jobPge As New SummaryTabPage(ShowEditControls)


            ' One Mail instance per job page, shared by both buttons, built with the configured
            ' application address.
            Dim mailer = New Mail(Configuration.ApplicationMessageApplicationEmail)
            ' Declared before it is built so the click lambda can read its Tag, which holds the
            ' address, at click time.
            Dim sendMail As ToolStripButton = Nothing

            sendMail = New ToolStripButton(Nothing, My.Resources.BitmapResource.email_note, Sub() mailer.externSendMail(CStr(sendMail.Tag), Nothing, Nothing))
            sendMail.ToolTipText = My.Resources.CommonLanguage.EmplyeeTabSendMailEmployee
            ' Without a job email the button is disabled and its Tag stays Nothing.
            sendMail.Enabled = ent.Email IsNot Nothing

            If ent.Email IsNot Nothing Then
                sendMail.Tag = ent.Email.Email
            End If

            Dim sendCompanyMail As ToolStripButton = Nothing
            sendCompanyMail = New ToolStripButton(Nothing, My.Resources.BitmapResource.email, Sub() mailer.externSendMail(CStr(sendCompanyMail.Tag), Nothing, Nothing))
            sendCompanyMail.ToolTipText = My.Resources.CommonLanguage.EmplyeeTabSendMailCompany
            ' Reads ent.Company directly, so the job's company must be loaded for this page to
            ' build.
            sendCompanyMail.Enabled = ent.Company.DefaultEmail IsNot Nothing
            If ent.Company.DefaultEmail IsNot Nothing Then
                sendCompanyMail.Tag = ent.Company.DefaultEmail.Email
            End If


            ' Appended after the page's own buttons: a separator, then company mail, then the
            ' job's mail.
            jobPge.ToolBarButtons.Add(New ToolStripSeparator())
            jobPge.ToolBarButtons.Add(sendCompanyMail)
            jobPge.ToolBarButtons.Add(sendMail)

            jobPge.Entity = ent
            jobPge.ImageIndex = IMG_JOB
            TabSummary.TabPages.Add(jobPge)

            AddHandler jobPge.EditCommentClicked, AddressOf EntityPropertiesRequested

            Return jobPge

        End Function

        Private Function AddEmployeTab(ByVal ent As Company) As TabPage

            Dim jobPge As New EmployeeTabPage(ShowEditControls)
            jobPge.Company = CType(ent, Company)
            jobPge.ImageIndex = IMG_EMPLOYE
            jobPge.EntityFormPool = EntityFormPool
            TabSummary.TabPages.Add(jobPge)
            ' An employee save reloads the summary with the current entity instance, without the
            ' cloning done after a form save.
            AddHandler jobPge.EmployeeSaved, Sub() LoadSummary()
            AddHandler jobPge.EditEmployeesClicked, AddressOf EntityPropertiesRequested
            Return jobPge

        End Function

        Private Sub TabSummary_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabSummary.SelectedIndexChanged
            ' SelectedTab can be Nothing while pages are being removed, hence the check before
            ' refreshing.
            If TabSummary.SelectedTab IsNot Nothing Then
                TabSummary.SelectedTab.Refresh()
            End If
        End Sub

#End Region

    End Class
End Namespace
