' Asks Yes/No/Cancel about saving only when the data is dirty and the dialog is enabled; in every
' other case it returns No without asking.
Imports MelraLin.UI.Common.My.Resources

Namespace Helpers

Public Class DirtyHelper

    Public Function ShowUnsavedDataDialog(showDialog As Boolean, isDirty As Boolean) As DialogResult

        If isDirty And showDialog Then
            Return MessageBox.Show(SaveUnsavedData, MessageBoxMessage, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        Else
            Return DialogResult.No
        End If

    End Function

End Class
End Namespace
