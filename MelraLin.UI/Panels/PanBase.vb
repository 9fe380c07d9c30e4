Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Timers

Imports MelraLin.BLL.Events
Imports MelraLin.UI.Panels.Entities
Imports MelraLin.Domain.Entities

Namespace Panels

    ''' <summary>
    ''' Base for dockable list panels. The reload, refresh and toolbar hooks do nothing here, so a
    ''' subclass gets only what it overrides.
    ''' </summary>
    Public Class PanBase
        Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region " Events "
        Public Event EntityFormPoolChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event EntityPanelPoolChanged(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#Region " Members "
        Private WithEvents _frmPool As EntityFormManager
        Private WithEvents _panelPool As EntityListManager
        ''' <summary>
        ''' The ToolStripItems property returns this same dictionary, so entries added through
        ''' either name are shared.
        ''' </summary>
        Friend ToolStripItemsOverrides As Dictionary(Of String, ToolStripItem) = New Dictionary(Of String, System.Windows.Forms.ToolStripItem)

        'Used to track if the loading of the panel is done asynchronously
        Private _isLoadingAsync As Boolean = False
#End Region


#Region " Constructors "

        Public Sub New()
            MyBase.New()

            ' Painting is done off-screen inside WM_PAINT and the background is not erased
            ' separately, which keeps list redraws from flickering.
            Me.SetStyle(System.Windows.Forms.ControlStyles.UserPaint Or _
            System.Windows.Forms.ControlStyles.AllPaintingInWmPaint Or _
            System.Windows.Forms.ControlStyles.DoubleBuffer, True)

            '' Buttons toolstrip override
            Me.InitializeToolbarButtons()
        End Sub

        ''' <summary>
        ''' Chains to New() first, so styles and toolbar buttons exist before the pools are set. The
        ''' fields are assigned directly, so no pool-changed events fire here.
        ''' </summary>
        Public Sub New(ByRef frmPool As EntityFormManager, ByVal panelPool As EntityListManager)
            Me.New()
            '' Forms        
            _frmPool = frmPool

            '' Panels
            _panelPool = panelPool

        End Sub
#End Region

#Region " Properties "

        ''' <summary>
        ''' Whether the pane caption shows the auto-hide (pin) button while this panel is the active one.
        ''' </summary>
        Public Property AutoHideButtonVisible As Boolean = True

        ''' <summary>
        ''' Manages the entityforms
        ''' </summary>
        Public Property EntityFormPool() As EntityFormManager
            Get
                Return _frmPool
            End Get
            Set(ByVal value As EntityFormManager)
                ' Raises the change event on every assignment, even when the same manager is
                ' assigned again.
                _frmPool = value
                Me.OnEntityFormPoolChanged()
            End Set
        End Property


        ''' <summary>
        ''' Manages the entitypanels
        ''' </summary>
        Public Property EntityPanelPool() As EntityListManager
            Get
                Return _panelPool
            End Get
            Set(ByVal value As EntityListManager)
                _panelPool = value
                Me.OnEntityPanelPoolChanged()
            End Set
        End Property

        ''' <summary>
        ''' All the toolstrip buttons available in this documentpanel
        ''' </summary>
        Public ReadOnly Property ToolStripItems() As Dictionary(Of String, System.Windows.Forms.ToolStripItem)
            Get
                Return Me.ToolStripItemsOverrides
            End Get
        End Property

        ''' <summary>
        ''' Returns true if we are still loading the panel async
        ''' </summary>
        Public Property IsLoadingAsync() As Boolean
            Get
                Return _isLoadingAsync
            End Get
            Protected Set(ByVal value As Boolean)
                _isLoadingAsync = value
            End Set
        End Property
#End Region

#Region " Virtual Methods "
        ''' <summary>
        ''' Overrides must call the base method, or the EntityFormPoolChanged event is never raised.
        ''' </summary>
        Public Overridable Sub OnEntityFormPoolChanged()
            RaiseEvent EntityFormPoolChanged(Me, New EventArgs())
        End Sub
        Public Overridable Sub OnEntityPanelPoolChanged()
            RaiseEvent EntityPanelPoolChanged(Me, New EventArgs())
        End Sub

        ''' <summary>
        ''' Can be overridden in every panel in order to set it's own toolstrip buttons
        ''' </summary>
        Public Overridable Sub InitializeToolbarButtons()

        End Sub

        ''' <summary>
        ''' Has the EventHandler signature so it can be wired directly to another object's event,
        ''' such as a manager's EntitySaved.
        ''' </summary>
        Public Sub ReloadPanel(ByVal sender As Object, ByVal e As EventArgs)
            Me.ReloadPanel()
        End Sub
        Public Overridable Sub ReloadPanel()

        End Sub


        ''' <summary>
        ''' Has the EventHandler signature so it can be used directly as an event handler.
        ''' </summary>
        Public Sub RefreshEntities(ByVal sender As Object, ByVal e As EventArgs)
            Me.RefreshEntities()
        End Sub
        Public Overridable Sub RefreshEntities()

        End Sub

        ''' <summary>
        ''' Allow panels to refresh to layout. Not all panels are required to implement this.
        ''' </summary>
        Public Overridable Sub RefreshLayout()

        End Sub


        ''' <summary>
        ''' Allow panels to refresh to columns layout.
        ''' </summary>
        Public Overridable Sub RefreshColumns()

        End Sub


#End Region

    End Class
End Namespace
