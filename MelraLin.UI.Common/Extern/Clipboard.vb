Imports MelraLin.UI.Common.My.Resources


Namespace Extern

Public Class Clipboard

    ''' <summary> 
    ''' The MessageboxClipboardCopy shows a MessageBox with the message to show and with the ability to copy the given string to the clipboard.(if the user agrees on the question at the end) 
    ''' </summary> 
    ''' <param name="message">The message which will be shown in the MessageBox</param> 
    ''' <param name="caption">The caption of the MessageBox</param> 
    ''' <param name="icon">With this enum value you decide witch icon will be shown</param>     
    Public Shared Sub MessageboxClipboardCopy(ByVal message As String, ByVal caption As String, ByVal icon As MessageBoxIcon)

        ' Only the message itself is copied, not the appended clipboard question, and nothing is
        ' copied unless the user answers Yes.
        If MessageBox.Show(message & vbCrLf + vbCrLf + MessageboxClipboardDescription, caption, MessageBoxButtons.YesNo, icon) = System.Windows.Forms.DialogResult.Yes Then
            My.Computer.Clipboard.SetText(message)
        End If

    End Sub

End Class

End Namespace
