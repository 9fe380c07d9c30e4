' Works the same way as the contact button, but for emails. Clicking opens the email search form
' modally, and EntityChosen is raised with an EmailEventArgs only when the form returns a selected
' email.
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Events
Imports MelraLin.UI.Components.Forms.Search
Namespace Controls.Buttons
	Public Class EmailButton
		Inherits Button

#Region "Private Fields"

		Public Event EntityChosen(ByVal sender As Object, ByVal e As EntityEventArgs(Of Email))

#End Region


#Region "Constructor"

		Public Sub New()
			Me.Text = Nothing
			Me.Image = My.Resources.BitmapResources.email_go
		End Sub

#End Region

#Region "Private Methods"

		Private Sub OnEntityChosen(ByVal e As Email)
			RaiseEvent EntityChosen(Me, New EmailEventArgs(e))
		End Sub

#End Region

#Region "Overriden Methods"

		Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
			MyBase.OnClick(e)
			Using frm As New FrmEmailSearch()
				frm.ShowDialog()

				' Without a selection no event fires; the form is still disposed by the Using
				' block.
				If frm.SelectedEntity IsNot Nothing Then
					OnEntityChosen(frm.SelectedEntity)
				End If
			End Using
		End Sub

#End Region

	End Class

End Namespace
