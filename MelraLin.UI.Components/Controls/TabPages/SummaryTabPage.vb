' Shows a summary list view of an entity, with a toolbar holding a pencil button that raises
' EditCommentClicked. Setting Entity passes the entity to the list, and Refresh rebuilds it
' through LoadSummary. ToolBarButtons exposes the toolbar's item collection, so callers can add
' their own buttons beside the pencil.
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Interfaces

Namespace Controls.TabPages
Public Class SummaryTabPage
    Inherits TabPage

    ''' <summary>
    ''' No Dock is set on this toolbar, unlike the one in CommentTabPage.
    ''' </summary>
    Private TlbSummary As ToolStrip
    Private TlbCommentOpenProperties As System.Windows.Forms.ToolStripButton

    Private LstSummary As SummaryListview
    Private _ent As EntityBase

    Public Event EditCommentClicked(ByVal sender As Object, ByVal e As EventArgs)
    Public Sub New(ByVal showEditControls As Boolean)
        MyBase.New()


        LstSummary = New SummaryListview
        With LstSummary
            .Parent = Me
            .Dock = DockStyle.Fill
        End With

        TlbSummary = New ToolStrip
        With TlbSummary
            .GripStyle = ToolStripGripStyle.Hidden
            .Parent = Me
        End With


        TlbCommentOpenProperties = New System.Windows.Forms.ToolStripButton(Nothing, My.Resources.BitmapResources.pencil, AddressOf OnEditCommentClicked)
        TlbCommentOpenProperties.ToolTipText = My.Resources.CommonLanguage.TabPageEditButton
        TlbSummary.Items.Add(TlbCommentOpenProperties)
        ' Visibility is set for the whole toolbar, so any buttons callers add through
        ' ToolBarButtons are hidden too when showEditControls is False.
        TlbSummary.Visible = showEditControls

    End Sub


    Public Property Entity() As EntityBase
        Get
            Return _ent
        End Get
        Set(ByVal value As EntityBase)
            _ent = value
            LstSummary.Entity = _ent
        End Set
    End Property

    ''' <summary>
    ''' Returns the live collection, so items added or removed here appear on the toolbar at once.
    ''' </summary>
    Public ReadOnly Property ToolBarButtons As ToolStripItemCollection
        Get
            Return TlbSummary.Items
        End Get
    End Property

    Private Sub OnEditCommentClicked()
        RaiseEvent EditCommentClicked(Me, New EventArgs())
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        ' Rebuilds the list for the entity last assigned; setting Entity alone does not reload it.
        LstSummary.LoadSummary()
    End Sub
    Private Sub OnEditCommentClicked(ByVal sender As System.Object, ByVal e As EventArgs)
        OnEditCommentClicked()
    End Sub
End Class
End Namespace
