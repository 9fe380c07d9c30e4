' Edits a contact group in a form. The group is reloaded by its Id through GroupManager, stored as
' the base form's Entity, and handed to the sub-editors and four check boxes. Each check box
' enables its editor and writes its flag straight onto the group, so the group object carries the
' live state. Saving checks the column and sort editors only when the custom view is on, then
' saves through GroupManager before the base save runs.
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Entities

Namespace Forms.Entities
Public Class FrmContactGroup


    Private Sub New()

    End Sub

    Public Sub New(ByVal ent As ContactGroup)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ent = New GroupManager().GetGroup(ent.Id)
        ContactGroup = ent
        LoadEntity()

    End Sub

    Protected Overrides Function SaveEntity() As Boolean

        ' With the custom view off, the column and sort editors are disabled and are not checked,
        ' so invalid settings there do not block saving.
        If ContactGroup.EnableCustomView Then

            If Not CntColumnEditor.Validate Then

                Return False

            End If

            If Not CntSortEditor.Validate Then

                Return False

            End If

        End If

        Dim gm As New GroupManager

        gm.Save(ContactGroup)

        Return MyBase.SaveEntity

    End Function

    Protected Overrides Sub RefreshEntity()

        Dim cm As New GroupManager

        ' If the group no longer exists, a message is shown and the current instance is kept. The
        ' base refresh runs in both cases.
        If cm.Exists(ContactGroup.Id) Then

            ContactGroup = cm.GetGroup(ContactGroup.Id)

        Else

            UnableToLoadMessage()

        End If


        MyBase.RefreshEntity()

    End Sub

    Protected Overrides Sub LoadEntity()

        CntGroupGeneralEditor.Group = ContactGroup

        CntTagEditor.Tags = ContactGroup.Tags

        CntCriteriaManager.EntityGroup = ContactGroup

        CntCategoryEditor.Categories = ContactGroup.Categories


        CntColumnEditor.Columns = ContactGroup.Columns

        ' Setting Checked can raise the CheckedChanged handlers below, which write the same value
        ' back onto the group. The enabled states are set explicitly after this, because no event
        ' fires when the value does not change.
        ChkEnableCategoryFilter.Checked = ContactGroup.EnableCategoryFilter
        ChkEnableCustomView.Checked = ContactGroup.EnableCustomView
        ChkEnableRules.Checked = ContactGroup.EnableRulesFilter
        ChkEnableTagFilter.Checked = ContactGroup.EnableTagFilter
        CntCategoryEditor.Enabled = ChkEnableCategoryFilter.Checked
        CntColumnEditor.Enabled = ChkEnableCustomView.Checked
        CntSortEditor.Enabled = ChkEnableCustomView.Checked
        CntCriteriaManager.Enabled = ChkEnableRules.Checked
        CntTagEditor.Enabled = ChkEnableTagFilter.Checked

        CntSortEditor.Columnable = ContactGroup

        MyBase.LoadEntity()

        ' This runs after the base load, once Columnable and the column list are in place.
        CntSortEditor.CheckForMissingSortColumn()

    End Sub

    Public Property ContactGroup As ContactGroup
        Get
            Return Entity
        End Get
        Set(value As ContactGroup)
            Entity = value
        End Set
    End Property

    Private Sub ChkEnableTagFilter_CheckedChanged(sender As Object, e As EventArgs) Handles ChkEnableTagFilter.CheckedChanged
        CntTagEditor.Enabled = ChkEnableTagFilter.Checked
        ContactGroup.EnableTagFilter = ChkEnableTagFilter.Checked
    End Sub

    Private Sub ChkEnableRules_CheckedChanged(sender As Object, e As EventArgs) Handles ChkEnableRules.CheckedChanged
        CntCriteriaManager.Enabled = ChkEnableRules.Checked
        ContactGroup.EnableRulesFilter = ChkEnableRules.Checked
    End Sub

    Private Sub ChkEnableCategoryFilter_CheckedChanged(sender As Object, e As EventArgs) Handles ChkEnableCategoryFilter.CheckedChanged
        CntCategoryEditor.Enabled = ChkEnableCategoryFilter.Checked
        ContactGroup.EnableCategoryFilter = ChkEnableCategoryFilter.Checked
    End Sub

    Private Sub ChkEnableCustomView_CheckedChanged(sender As Object, e As EventArgs) Handles ChkEnableCustomView.CheckedChanged
        CntColumnEditor.Enabled = ChkEnableCustomView.Checked
        CntSortEditor.Enabled = ChkEnableCustomView.Checked
        ContactGroup.EnableCustomView = ChkEnableCustomView.Checked
    End Sub

End Class
End Namespace
