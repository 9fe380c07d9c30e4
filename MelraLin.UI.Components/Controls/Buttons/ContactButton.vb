' A button that, when clicked, opens a modal contact search form. If a contact was selected there
' when the dialog closes, the button raises EntityChosen with that contact wrapped in a
' ContactEventArgs. The form is disposed once the dialog returns.
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL
Imports MelraLin.BLL.Events
Imports MelraLin.UI.Components.Forms.Search

Namespace Controls.Buttons

    Public Class ContactButton
        Inherits Button

#Region "Private Fields"

        Public Event EntityChosen(ByVal sender As Object, ByVal e As MelraLin.BLL.Events.EntityEventArgs(Of Contact))

#End Region

#Region "Constructor"

        Public Sub New()
            Me.Text = Nothing
            Me.Image = My.Resources.BitmapResources.user_go
        End Sub

#End Region

#Region "Private Methods"

        Private Sub OnEntityChosen(ByVal e As Contact)
            RaiseEvent EntityChosen(Me, New ContactEventArgs(e))
        End Sub

#End Region

#Region "Overriden Methods"

        Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
            ' The base call runs first, so ordinary Click handlers fire before the search dialog
            ' opens.
            MyBase.OnClick(e)
            Using frm As New FrmContactSearch()
                frm.ShowDialog()

                ' Closing the dialog without a selection raises nothing, so EntityChosen handlers
                ' only ever receive a non-null contact.
                If frm.SelectedEntity IsNot Nothing Then
                    OnEntityChosen(frm.SelectedEntity)
                End If
            End Using
        End Sub

#End Region

    End Class

End Namespace
