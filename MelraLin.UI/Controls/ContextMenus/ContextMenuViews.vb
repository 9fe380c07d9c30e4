' Builds a "Views" submenu whose fixed head is an add-new item and a separator, and whose tail is
' rebuilt on each opening from the panels in EntityPanelPool whose type is exactly P. Choosing
' add-new asks for a name and raises AddNewViewClicked with it. Choosing an existing view raises
' AddExistingClicked with that menu item as sender, and the item's Tag carries the panel.
' EntityPanelPool must be set before the dropdown opens. The two closing classes fix the generic
' parameters for contacts and for companies.
Imports MelraLin.UI.Controls.TabPages
Imports MelraLin.UI.Panels.Entities
Imports MelraLin.UI.My.Resources
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Events

Namespace Controls.ContextMenus
    Public MustInherit Class ContextMenuViews(Of T As EntityBase, P As PanEntityList(Of T))
        Inherits ToolStripMenuItem

        Public Event AddNewViewClicked(ByVal sender As Object, ByVal e As CreateViewEventArgs)
        Public Event AddExistingClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Private EntityListType As Type

        Private _panelPool As EntityListManager
        Public Property EntityPanelPool() As EntityListManager

            Get
                Return _panelPool
            End Get
            Set(ByVal value As EntityListManager)
                _panelPool = value
            End Set
        End Property

        Private _entities As IEntityCollection(Of EntityBase)
        Public Property Entities() As IEntityCollection(Of EntityBase)

            Get
                Return _entities
            End Get
            Set(ByVal value As IEntityCollection(Of EntityBase))
                _entities = value
            End Set
        End Property
        Friend WithEvents ContextMenuViewsAddNew As New ToolStripMenuItem(CommonLanguage.AddViewNew, My.Resources.BitmapResource.application_add)
        Friend WithEvents ContextMenuViewsSep1 As New ToolStripSeparator

        Public Sub New()
            Me.Image = My.Resources.BitmapResource.application_double
            Me.Text = "Views"

            Me.DropDownItems.Add(ContextMenuViewsAddNew)
            Me.DropDownItems.Add(ContextMenuViewsSep1)
        End Sub

        Public Sub OnAddNewViewClicked(ByVal displayStr As String)
            RaiseEvent AddNewViewClicked(Me, New CreateViewEventArgs(displayStr))
        End Sub

        Public Sub OnAddExistingClicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent AddExistingClicked(sender, e)
        End Sub

        ''' <summary>
        ''' Clears Entities whenever the dropdown closes, so a collection set for one opening is not
        ''' kept into the next.
        ''' </summary>
        Private Sub ContextMenuViews_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DropDownClosed
            Entities = Nothing
        End Sub

        Private Sub ContextMenuViews_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DropDownOpening
            ' Throws instead of building the list, since the existing-view items come only from
            ' this pool.
            If EntityPanelPool Is Nothing Then Throw New NullReferenceException("EntityPanelPool cannnot be nothing")

            ' Index 0 is the add-new item and index 1 the separator; anything after them is left
            ' from a previous opening. The loop relies on Dispose taking each item out of
            ' DropDownItems, or Count would never drop.
            While DropDownItems.Count > 2
                DropDownItems(2).Dispose()
            End While

            ' The match is on exact type, so a panel whose type only derives from P is not listed.
            Dim views = From pans In EntityPanelPool.GetViews Where pans.GetType = GetType(P)
            ' The separator shows only when at least one existing-view item will follow it.
            ContextMenuViewsSep1.Visible = views.Any

            For Each pans In views
                Dim menuLoad As New ToolStripMenuItem(String.Format(CommonLanguage.AddViewExisting, pans.Text), pans.Icon.ToBitmap)
                menuLoad.Tag = pans
                DropDownItems.Add(menuLoad)
                AddHandler menuLoad.Click, AddressOf OnAddExistingClicked
            Next
        End Sub

        Private Sub ContextMenuViewsAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuViewsAddNew.Click
            ' InputBox returns an empty string on Cancel, so Cancel, a blank name and a
            ' whitespace-only name all raise nothing.
            Dim userInp As String = InputBox(CommonLanguage.AddNewViewPrompt, CommonLanguage.AddNewViewTitle, CommonLanguage.AddNewViewDefaultName)
            If Not String.IsNullOrWhiteSpace(userInp) Then
                OnAddNewViewClicked(userInp)
            End If
        End Sub
    End Class

    Public Class ContextMenuViewsContacts
        Inherits ContextMenuViews(Of Contact, PanContactList)
    End Class

    Public Class ContextMenuViewsCompanies
        Inherits ContextMenuViews(Of Company, PanCompanyList)
    End Class
End Namespace
