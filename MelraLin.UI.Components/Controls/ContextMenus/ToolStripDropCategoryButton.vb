' Toolbar button whose drop-down is an embedded ContextMenuCategory; it passes Entities and
' ShowEditButton straight through and re-raises the menu's edit event with itself as sender.
Imports  MelraLin.Domain.Entities
Imports MelraLin.Domain.Interfaces

Namespace Controls.ContextMenus
Public Class ToolStripDropCategoryButton
    Inherits Windows.Forms.ToolStripDropDownButton

#Region "Constructor"
    Sub New()
        'Initialize the control 
        Text = My.Resources.CommonLanguage.Categories
        TextImageRelation = Windows.Forms.TextImageRelation.ImageAboveText
        Image = My.Resources.BitmapResources.chart_pie
        ' Field initializers run before this body, so the menu already exists; making it the
        ' DropDown lets the button trigger its Opening rebuild.
        DropDown = CmsCategories 'Connect both controls
        AddHandler CmsCategories.EditCategoriesButtonClicked, AddressOf OnEditCategoriesButtonClicked
    End Sub
#End Region

#Region "DataAccess"
    Property Entities As IEnumerable(Of ICategorizable)
        Get
            Return CmsCategories.Entities
        End Get
        Set(ByVal value As IEnumerable(Of ICategorizable))
            CmsCategories.Entities = value
        End Set
    End Property
#End Region

#Region "Public properties"
    <System.ComponentModel.Browsable(True)> _
    Property ShowEditButton As Boolean
        Get
            Return Me.CmsCategories.ShowEditButton
        End Get
        Set(ByVal value As Boolean)
            Me.CmsCategories.ShowEditButton = value
        End Set
    End Property
#End Region

#Region "Public events"
    Public Event EditCategoriesButtonClicked(sender As Object, e As EventArgs)
    Public Sub OnEditCategoriesButtonClicked(sender As Object, e As EventArgs)
        ' The sender is replaced by this button, so subscribers see the toolbar control rather
        ' than the inner menu.
        RaiseEvent EditCategoriesButtonClicked(Me, New EventArgs())
    End Sub
#End Region

#Region "Embedded custom contextmenu"
    Dim CmsCategories As New ContextMenuCategory
#End Region
End Class
End Namespace
