' Hosts a two-column tag table and an optional edit toolbar on a tab page, bound to the Tags
' collection of the ITagable assigned through Tags. Assigning Tags only binds the collection;
' LoadTags or Refresh fills the table. The toolbar button raises EditTagClicked through the two
' OnEditEmployeesClicked overloads.
Imports MelraLin.Domain
Imports MelraLin.UI.Components.Controls.Tables
Imports MelraLin.UI.My.Resources
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Interfaces
Imports MelraLin.UI.Components.Events
Imports MelraLin.UI.Panels.Entities

Namespace Controls.TabPages
    Public Class TagTabPage
        Inherits TabPage

        Public Event EditTagClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Private TlbTag As ToolStrip
        Private TlbTagOpenProperties As ToolStripButton
        Private WithEvents LstTags As TagTable

        Private _tags As ITagable
        Public Property Tags() As ITagable

            Get
                Return _tags
            End Get
            Set(ByVal value As ITagable)
                _tags = value
                ' Reads value.Tags directly, so assigning Nothing throws.
                LstTags.Entities = _tags.Tags
            End Set
        End Property

        Private _EntityPanelPool As EntityListManager
        Public Property EntityPanelPool() As EntityListManager

            Get
                Return _EntityPanelPool
            End Get
            Set(ByVal value As EntityListManager)
                _EntityPanelPool = value
            End Set
        End Property

        Public Sub New(ByVal showEditControls As Boolean)

            LstTags = New TagTable
            LstTags.Parent = Me
            LstTags.Dock = DockStyle.Fill

            LstTags.AddColumn(Enums.EntityColumns.Tag_Id)
            ' Tag_Id is added without width arguments, unlike Tag_Name; LoadColumns then applies
            ' both in one step.
            LstTags.AddColumn(Enums.EntityColumns.Tag_Name, 200, True, True)
            LstTags.LoadColumns()

            ' Toolbar

            TlbTag = New ToolStrip()
            TlbTag.Parent = Me

            TlbTag.GripStyle = ToolStripGripStyle.Hidden
            TlbTag.Dock = DockStyle.Top
            ' The toolbar exists even when hidden; showEditControls sets only its visibility.
            TlbTag.Visible = showEditControls

            ' Binds the sender/e overload, which matches EventHandler and forwards to the
            ' parameterless overload that raises EditTagClicked.
            TlbTagOpenProperties = New ToolStripButton(Nothing, My.Resources.BitmapResource.pencil, AddressOf OnEditEmployeesClicked)
            TlbTagOpenProperties.ToolTipText = CommonLanguage.EmployeeTabPageEdit
            TlbTag.Items.Add(TlbTagOpenProperties)
        End Sub

        Private Sub OnEditEmployeesClicked()
            RaiseEvent EditTagClicked(Me, New EventArgs())
        End Sub

        Public Sub LoadTags()
            LstTags.LoadEntities()
        End Sub

        ''' <summary>
        ''' Overridden so that a refresh request also reloads the rows from the bound Tags
        ''' collection.
        ''' </summary>
        Public Overrides Sub Refresh()
            MyBase.Refresh()

            LoadTags()
        End Sub

        Private Sub OnEditEmployeesClicked(ByVal sender As Object, ByVal e As System.EventArgs)
            OnEditEmployeesClicked()
        End Sub

        Private Sub LstJob_EntityDoubleClicked(ByVal sender As Object, ByVal e As MelraLin.UI.Components.Events.CellMouseObjectEventArgs(Of MelraLin.Domain.Entities.Tag)) Handles LstTags.EntityDoubleClicked

        End Sub
    End Class
End Namespace
