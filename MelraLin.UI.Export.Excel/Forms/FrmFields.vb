' Shows a checkable list of export fields for entity type T and hands back the ticked ones through
' GetSelectedFields. The constructor sets localized captions, then calls the overridable
' InitializeFields, where a subclass fills combinedFields and maps each quick-selection checkbox
' to its field list; the list view is filled only after that, so this order is required.
' Checkboxes and list items keep each other in step: a box ticks its whole group, and ticks in the
' list set each box to checked, indeterminate or unchecked.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Export.Excel.Processors

Namespace Forms
Public Class FrmFields(Of T As EntityBase)
    ''' <summary>
    ''' Keys are the quick-selection checkboxes; each list must hold the same instances as
    ''' combinedFields, because list items are matched to groups by equality of their tags.
    ''' </summary>
    Friend checkboxFieldListDict As New Dictionary(Of CheckBox, List(Of ExportField(Of T)))
    Friend combinedFields As New List(Of ExportField(Of T))
    Private ForceLoad As Boolean

    Public Sub New()
        InitializeComponent()

        Me.Text = My.Resources.LanguageRecourse.FieldBrowseFormTitle
        GbxQuickSelections.Text = My.Resources.LanguageRecourse.FieldBrowseFormGroupBoxQuickTitle
        GbxFields.Text = My.Resources.LanguageRecourse.FieldBrowseFormGroupBoxSelectedTitle
        BtnOk.Text = My.Resources.LanguageRecourse.FieldBrowseFormBtnOkTitle
        BtnCancel.Text = My.Resources.LanguageRecourse.FieldBrowseFormBtnCancelTitle

        InitializeFields()

        For Each field As ExportField(Of T) In combinedFields
            LstFields.Items.Add(New ListViewItem(field.Name()) With {.Tag = field})
        Next
        LstFields.CheckBoxes = True
        ClnName.AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)

        ' Every checkbox in this group box needs an entry in checkboxFieldListDict, or the lookup
        ' in CheckBoxClicked throws.
        For Each control As Control In GbxQuickSelections.Controls
            If TypeOf control Is CheckBox Then
                AddHandler DirectCast(control, CheckBox).CheckedChanged, AddressOf CheckBoxClicked
                ' A box the designer shows ticked selects its fields now, as a click would.
                If DirectCast(control, CheckBox).Checked Then CheckBoxClicked(control, EventArgs.Empty)
            End If
        Next
    End Sub

    Friend Overridable Sub InitializeFields()

    End Sub

    Public ReadOnly Property GetSelectedFields As IEnumerable(Of ExportField(Of T))
        Get
            ' Deferred query: it reads the ticks when it is enumerated, not when the property is
            ' read.
            Return (From item As ListViewItem In LstFields.CheckedItems Select DirectCast(item.Tag, ExportField(Of T)))
        End Get
    End Property

    Private Sub ListviewItemChecked() Handles LstFields.ItemChecked
        ' Only ticks made in the list itself recompute the boxes; ticks set by CheckBoxClicked
        ' arrive while a checkbox has focus, so the boxes are not changed in the middle of that
        ' update.
        If LstFields.Focused Then
            ' Verify whether the selected element has other entity dependnt fields
            Dim selectedItems = (From item As ListViewItem In LstFields.CheckedItems Select item.Tag)
            Dim toIntersect As IEnumerable(Of Object)

            For Each item As KeyValuePair(Of CheckBox, List(Of ExportField(Of T))) In checkboxFieldListDict
                ' Check whether all fields are selected
                toIntersect = selectedItems.Intersect(item.Value)
                ' Example: with 3 of a group's 7 fields ticked, the intersection has 3 items, so
                ' the box shows Indeterminate; an empty group always counts as fully ticked, since
                ' 0 equals 0.
                If toIntersect.Count = item.Value.Count Then
                    item.Key.CheckState = CheckState.Checked
                ElseIf toIntersect.Any() Then
                    item.Key.CheckState = CheckState.Indeterminate
                Else
                    item.Key.CheckState = CheckState.Unchecked
                End If
            Next
        End If

        ' Runs on every tick change, whatever control has focus.
        BtnOk.Enabled = (LstFields.CheckedItems.Count <> 0)
    End Sub

    Friend Sub CheckBoxClicked(sender As Object, e As EventArgs)
        Dim checkBox As CheckBox = DirectCast(sender, CheckBox)
        Dim fieldList As List(Of ExportField(Of T)) = checkboxFieldListDict(checkBox)
        ' Checked is True in both the Checked and Indeterminate states, so the state itself is
        ' tested below.
        Dim selected As Boolean = checkBox.Checked
        ' Indeterminate only shows a part of the group ticked in the list; it selects nothing.
        If checkBox.CheckState = CheckState.Indeterminate Then Return

        ' Select all fields
        For Each item As ListViewItem In LstFields.Items
            If fieldList.Contains(DirectCast(item.Tag, ExportField(Of T))) Then
                item.Checked = selected
            End If
        Next
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' Setting DialogResult closes the form when it was shown with ShowDialog.
        DialogResult = DialogResult.OK
    End Sub
End Class
End Namespace
