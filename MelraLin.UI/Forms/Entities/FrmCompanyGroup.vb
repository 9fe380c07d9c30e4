' A Windows form that edits one company group. The constructor re-reads the group by Id through
' GroupManager and stores it as the base form's Entity. LoadEntity then hands the group and its
' collections to the child editors and sets each filter checkbox from the group's flags. The
' checkbox handlers turn the matching editor on or off and write the flag back to the group.
' SaveEntity validates and saves through GroupManager before the base save runs.
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Managers

Namespace Forms.Entities
Public Class FrmCompanyGroup

    ''' <summary>
    ''' Kept private so outside code can only open the form with a group.
    ''' </summary>
    Private Sub New()
    End Sub
    Sub New(ByVal ent As MelraLin.Domain.Entities.CompanyGroup)
        InitializeComponent()

        'Reload entity group from DB to make sure it is not modified
        ent = New GroupManager().GetGroup(ent.Id)

        Me.CompanyGroup = ent

        Me.LoadEntity()
    End Sub

#Region " SaveEntity "

    Protected Overrides Function SaveEntity() As Boolean

        ' The column and sort editors are validated only when custom view is on. A failure returns
        ' False before anything is saved.
        If Me.CompanyGroup.EnableCustomView AndAlso Not Me.CntColumnEditor.Validate() Then Return False

        If Me.CompanyGroup.EnableCustomView AndAlso Not Me.CntSortEditor.Validate Then Return False

        Dim groupManager As New GroupManager

        groupManager.Save(CompanyGroup)

        Return MyBase.SaveEntity

    End Function

#End Region

#Region " Refresh "

    Protected Overrides Sub RefreshEntity()

        With New GroupManager

            ' If the group no longer exists, the current instance is kept and a message is shown.
            ' The base refresh still runs.
            If Not .Exists(Me.CompanyGroup.Id) Then
                Me.UnableToLoadMessage()
            Else
                Me.CompanyGroup = .GetGroup(Me.CompanyGroup.Id)
            End If

        End With

        MyBase.RefreshEntity()

    End Sub

#End Region

#Region " LoadEntity "

    Protected Overrides Sub LoadEntity()

        Me.CntGroupGeneralEditor.Group = Me.CompanyGroup

        Me.CntTagEditor.Tags = Me.CompanyGroup.Tags

        Me.CntCriteriaManager.EntityGroup = Me.CompanyGroup

        Me.CntCategoryEditor.Categories = Me.CompanyGroup.Categories

        Me.CntColumnEditor.Columns = Me.CompanyGroup.Columns

        ' Setting Checked to a new value raises the CheckedChanged handlers below. They write the
        ' same value back to the group.
        Me.ChkEnableCategoryFilter.Checked = Me.CompanyGroup.EnableCategoryFilter
        Me.ChkEnableCustomView.Checked = Me.CompanyGroup.EnableCustomView
        Me.ChkEnableRules.Checked = Me.CompanyGroup.EnableRulesFilter
        Me.ChkEnableTagFilter.Checked = Me.CompanyGroup.EnableTagFilter
        Me.CntCategoryEditor.Enabled = Me.ChkEnableCategoryFilter.Checked
        Me.CntColumnEditor.Enabled = Me.ChkEnableCustomView.Checked
        Me.CntSortEditor.Enabled = Me.ChkEnableCustomView.Checked
        Me.CntCriteriaManager.Enabled = Me.ChkEnableRules.Checked
        Me.CntTagEditor.Enabled = Me.ChkEnableTagFilter.Checked

        ' The group itself is the sort editor's column source.
        Me.CntSortEditor.Columnable = Me.CompanyGroup

        MyBase.LoadEntity()
        ' Runs after the base load, once the whole form has been filled.
        Me.CntSortEditor.CheckForMissingSortColumn()

    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Typed view of the base Entity. Reading and writing the property both go through
    ''' MyBase.Entity.
    ''' </summary>
    Public Property CompanyGroup() As MelraLin.Domain.Entities.CompanyGroup
        Get
            Return MyBase.Entity
        End Get
        Set(ByVal value As MelraLin.Domain.Entities.CompanyGroup)
            MyBase.Entity = value
        End Set
    End Property

#End Region

    'Dynamically Enable / Disable child controls
#Region " Check Boxes "

    Private Sub ChkEnableTagFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkEnableTagFilter.CheckedChanged
        Me.CntTagEditor.Enabled = Me.ChkEnableTagFilter.Checked
        Me.CompanyGroup.EnableTagFilter = Me.ChkEnableTagFilter.Checked
    End Sub

    Private Sub ChkEnableRules_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkEnableRules.CheckedChanged
        Me.CntCriteriaManager.Enabled = Me.ChkEnableRules.Checked
        Me.CompanyGroup.EnableRulesFilter = Me.ChkEnableRules.Checked

    End Sub

    Private Sub ChkEnableCategoryFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkEnableCategoryFilter.CheckedChanged
        Me.CntCategoryEditor.Enabled = Me.ChkEnableCategoryFilter.Checked
        Me.CompanyGroup.EnableCategoryFilter = Me.ChkEnableCategoryFilter.Checked

    End Sub

    Private Sub ChkEnableCustomView_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkEnableCustomView.CheckedChanged
        ' One flag drives both the column and sort editors. This matches the validation in
        ' SaveEntity.
        Me.CntColumnEditor.Enabled = Me.ChkEnableCustomView.Checked
        Me.CntSortEditor.Enabled = Me.ChkEnableCustomView.Checked
        Me.CompanyGroup.EnableCustomView = Me.ChkEnableCustomView.Checked
    End Sub

#End Region

End Class
End Namespace
