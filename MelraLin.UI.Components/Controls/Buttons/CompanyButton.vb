Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Events
Imports MelraLin.UI.Components.Forms.Search

Namespace Controls.Buttons

    ''' <summary>
    ''' Opens the company search; EntityChosen is raised only when a company is picked.
    ''' </summary>
    Public Class CompanyButton
        Inherits Button

        ''' <summary>
        ''' Carries the company picked in the search dialog.
        ''' </summary>
        Public Event EntityChosen(ByVal sender As Object, ByVal e As EntityEventArgs(Of Company))

        Public Sub New()
            ' Clearing the text leaves the image as the button's only content.
            Me.Text = Nothing
            Me.Image = My.Resources.BitmapResources.building_go
        End Sub

        Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
            ' Base first, so Click handlers run before the modal search opens.
            MyBase.OnClick(e)
            Using frm As New FrmCompanySearch()
                ' The dialog result is not read; only SelectedEntity decides whether the event
                ' fires.
                frm.ShowDialog()

                If frm.SelectedEntity IsNot Nothing Then
                    RaiseEvent EntityChosen(Me, New EntityEventArgs(Of Company)(frm.SelectedEntity))
                End If
            End Using
        End Sub

    End Class

End Namespace
