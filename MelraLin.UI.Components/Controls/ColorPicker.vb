' A composite control showing the chosen color in a label swatch, with a button that opens a full
' color dialog. Setting ChosenColor always raises ChosenColorChanged, and the swatch shows dark
' gray while the control is disabled. OnEnabledChanged reapplies that rule and enables or disables
' the inner controls to match.
Imports System.Windows.Forms.Form
Imports System.Drawing


Namespace Controls
Public Class ColorPicker

#Region "Private Fields"

	Public Event ChosenColorChanged(ByVal sender As Object, ByVal e As System.EventArgs)

	Private _default_color As Color = Color.FromArgb(&HFFF7F7F7)
	''' <summary>
	''' Field initializers run in order, so this starts as the default color; changing DefaultColor
	''' later leaves it untouched.
	''' </summary>
	Private _chosen_color As Color = _default_color

#End Region

#Region "Public Properties"

	Public Property DefaultColor() As Color
		Get
			Return _default_color
		End Get
		Set(ByVal value As Color)
			_default_color = value
		End Set
	End Property

	Public Property ChosenColor() As Color
		Get
			Return _chosen_color
		End Get
		Set(ByVal value As Color)
			_chosen_color = value
			Me.OnChosenColorChanged()

			If Me.Enabled Then
				Me.LblColor.BackColor = value
			Else
				Me.LblColor.BackColor = Color.DarkGray
			End If
		End Set
	End Property

#End Region

#Region "Private Methods"

	Private Sub OnChosenColorChanged()
		RaiseEvent ChosenColorChanged(Me, New System.EventArgs)
	End Sub

	Private Function chooseColor() As Integer
		Dim objColorDialog As New ColorDialog()
		objColorDialog.FullOpen = True

		If objColorDialog.ShowDialog() = DialogResult.OK Then
			Return objColorDialog.Color.ToArgb()
		End If

		' Returning Nothing from an Integer function yields 0, which BtnPickColor_Click treats as
		' a cancelled dialog.
		Return Nothing
	End Function

#End Region

#Region "Overriden Methods"

	Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
		MyBase.OnEnabledChanged(e)

		If Me.Enabled Then
			Me.LblColor.BackColor = Me.ChosenColor
		Else
			Me.LblColor.BackColor = Color.DarkGray
		End If

		Me.LblColor.Enabled = Me.Enabled
		Me.BtnPickColor.Enabled = Me.Enabled
		Me.Refresh()
	End Sub

#End Region

#Region "Events Methods"

	Private Sub BtnPickColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPickColor.Click
		Dim old_color As Color = Me.ChosenColor
		Dim new_color As Integer = chooseColor()

		' On cancel the old color is reassigned, so ChosenColorChanged still fires with an
		' unchanged value.
		If new_color <> 0 Then
			Me.LblColor.BackColor = Color.FromArgb(new_color)
			Me.ChosenColor = Color.FromArgb(new_color)
		Else
			Me.LblColor.BackColor = old_color
			Me.ChosenColor = old_color
		End If
	End Sub

#End Region

End Class
End Namespace
