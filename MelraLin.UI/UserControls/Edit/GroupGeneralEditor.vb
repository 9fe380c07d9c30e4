' Edits a group in a user control. Setting Group raises GroupChanged, which the control handles
' itself: it fills the name and description boxes, rebuilds the icon combo box and shows a picture
' chosen by the group's type. After that, edits in the boxes and the combo box are written
' straight back to the held group. The change handlers expect a group to be set.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Components.Controls.ExtendedBasis
Imports MelraLin.UI.Common

Namespace UserControls.Edit
Public Class GroupGeneralEditor

    Public Event GroupChanged(sender As Object, e As EventArgs)
    Private WithEvents _group As Group

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Get or set the group that need to be edited
    ''' </summary>
    Public Property Group() As Group
        Get
            Return _group
        End Get
        Set(ByVal value As Group)
            _group = value
            OnGroupChanged()
        End Set
    End Property

    Public Sub OnGroupChanged()
        RaiseEvent GroupChanged(Me, New EventArgs())
    End Sub

    ''' <summary>
    ''' Loads the group.
    ''' </summary>
    Public Sub LoadGroup() Handles Me.GroupChanged
        If Not _group Is Nothing Then
            TxtName.Text = _group.Name
            TxtDescription.Text = _group.Description
            LoadIcons(_group.IconId)
            LoadEntityBaseIcon()
        End If
    End Sub

    Private Sub LoadEntityBaseIcon()
        ' Types are tested in this order. Any group type not listed falls back to the plain folder
        ' picture.
        If TypeOf Group Is Directory Then
            PicGroup.Image = My.Resources.BitmapResource.folder

        ElseIf TypeOf Group Is ContactGroup Then
            PicGroup.Image = My.Resources.BitmapResource.folder_user

        ElseIf TypeOf Group Is CompanyGroup Then
            PicGroup.Image = My.Resources.BitmapResource.folder_building

        Else
            PicGroup.Image = My.Resources.BitmapResource.folder
        End If
    End Sub

    ''' <summary>
    ''' Each item's image index matches its image's position, because the list and the items are
    ''' filled in the same loop. For example, the third icon gets index 2.
    ''' </summary>
    Private Sub LoadIcons(ByVal selectedIconId As Integer)
        CmbIcon.Items.Clear()
        CmbIcon.ImageList.Images.Clear()

        Dim iconList = (New BLL.Managers.IconManager).GetIconList
        Dim selectedItem As ComboBoxImageItem = Nothing
        Dim index As Integer = 0

        For Each iconItem In iconList
            CmbIcon.ImageList.Images.Add(iconItem.Icon)

            Dim newListItem As New ComboBoxImageItem(iconItem.Name, index, iconItem.Name)
            newListItem.Tag = iconItem

            CmbIcon.Items.Add(newListItem)

            If selectedIconId = iconItem.Id Then

                selectedItem = newListItem
            End If

            index = index + 1
        Next

        ' If no icon id matches, selectedItem stays Nothing, so nothing is selected.
        CmbIcon.SelectedItem = selectedItem
    End Sub

    Private Sub TxtName_TextChanged(sender As Object, e As EventArgs) Handles TxtName.TextChanged
        Group.Name = TxtName.Text
    End Sub

    Private Sub TxtDescription_TextChanged(sender As Object, e As EventArgs) Handles TxtDescription.TextChanged

        ' A blank or whitespace-only description is stored as Nothing, not as empty text.
        If String.IsNullOrWhiteSpace(TxtDescription.Text) Then
            Group.Description = Nothing
        Else
            Group.Description = TxtDescription.Text
        End If
    End Sub

    Private Sub CmbIcon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbIcon.SelectedIndexChanged
        ' Tag holds the Icon attached in LoadIcons.
        Group.IconId = DirectCast(DirectCast(CmbIcon.SelectedItem, ComboBoxImageItem).Tag, Icon).Id
    End Sub

End Class
End Namespace
