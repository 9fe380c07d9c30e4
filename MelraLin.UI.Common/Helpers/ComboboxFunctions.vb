Namespace Helpers

Public Class ComboboxFunctions

    ''' <summary>
    ''' Autocomplete in Dropdown-ComboBoxes
    ''' </summary>
    Public Shared Sub DoAutoComplete(ByRef cb As ComboBox, e As KeyPressEventArgs, Optional blnLimitToList As Boolean = False)
        ' This code will provide autocomplete-ish functionality in
        ' a Dropdown style combo box... which the .Net combobox doesn't
        ' support by default.


        ' Source: http://www.vbforums.com/showthread.php?t=457151

        ' Instructions for use:
        ' 1) Copy and paste into your project.
        ' 2) In the Properties window for your combo box (or comboboxes),
        '   specificy the Dropdown style in the DropDown style selection.
        ' 3) In the KeyPress event for your combo box, call DoAutoComplete like:
        '    DoAutoComplete(ComboBox1, e, False)
        '   or
        '    DoAutoComplete(ComboBox1, e, True)

        Dim strSearchText As String
        Dim intIndexFound As Integer

        ' Only DropDown has an editable text box whose text and selection this routine rewrites.
        If cb.DropDownStyle <> ComboBoxStyle.DropDown Then Throw New Exception("Incorrect DropDownStyle value selected, only DropDown is valid when using AutoComplete")

        If e.KeyChar = ChrW(8) Then
            ' Backspace character.
            If cb.SelectionStart <= 1 Then
                ' With the caret at position 0 or 1, backspace empties the box. Handled is left
                ' unset, so the key still reaches the control.
                cb.Text = ""
                Exit Sub
            End If

            If cb.SelectionLength = 0 Then
                ' No characters currently selected
                strSearchText = cb.Text.Substring(0, cb.Text.Length() - 1)
            Else
                ' A selection is the autocompleted tail, so backspace drops it plus one character.
                ' For example, "Berlin" with "lin" selected (start 3) searches "Be".
                strSearchText = cb.Text.Substring(0, cb.SelectionStart() - 1)
            End If
        Else
            If cb.SelectionLength = 0 Then
                strSearchText = cb.Text & e.KeyChar
            Else
                ' The typed character replaces the selected tail.
                strSearchText = cb.Text.Substring(0, cb.SelectionStart()) & e.KeyChar
            End If
        End If

        intIndexFound = -1

        ' FindString returns the first item that starts with the text, ignoring case, or -1.
        intIndexFound = cb.FindString(strSearchText)

        If intIndexFound <> -1 Then
            ' Select the match, then select only the completed tail so the next key overwrites it.
            ' Handled keeps the typed character from being inserted a second time.
            cb.SelectedText = ""
            cb.SelectedIndex = intIndexFound
            ' Mono leaves the text as typed when the index was already selected: fill it again.
            cb.Text = cb.GetItemText(cb.SelectedItem)
            cb.SelectionStart = strSearchText.Length
            cb.SelectionLength = cb.Text.Length
            e.Handled = True
        Else
            ' With no match, LimitToList swallows the key so the text stays a prefix of some item.
            If blnLimitToList = True Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        End If
    End Sub

    Public Shared Sub AutoCompleteLimitToList(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim cb As ComboBox = DirectCast(sender, ComboBox)
        DoAutoComplete(cb, e, True)
    End Sub

    Public Shared Sub AutoComplete(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim cb As ComboBox = DirectCast(sender, ComboBox)
        DoAutoComplete(cb, e, False)
    End Sub

End Class
End Namespace
