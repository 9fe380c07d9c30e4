' Creates a desktop .lnk through the Windows Script Host object model that starts the given
' executable with a -L argument naming a file. The link is named after the trimmed name, uses the
' executable's first icon and the application's startup folder as working directory. A failure is
' shown in an error box and ends the call; reportSucces adds a confirmation message only after a
' successful save.
Imports MelraLin.UI.Common.My.Resources

Namespace Extern

Public Class Shortcut

    Public Property reportSucces As Boolean = False

    Public Sub New()
    End Sub

    Public Sub New(reportSucces As Boolean)
        Me.reportSucces = reportSucces
    End Sub

    ''' <summary> 
    ''' The createDesktopShortcut() method creates a shortcut to the application on the desktop 
    ''' </summary> 
    Public Sub createDesktopShortcut(ByVal filePath As String, ByVal name As String, ByVal appExecutablePath As String)


        Try

            Dim wshShell           As New IWshRuntimeLibrary.WshShell
            Dim MyShortcut         As IWshRuntimeLibrary.IWshShortcut
            Dim deskTopFolderPath  As String


            ' You need this reference (Microsoft Windows Script Host Object Model)
            deskTopFolderPath = wshShell.SpecialFolders("Desktop")


            ' Build and save the shortcutfile.
            MyShortcut = wshShell.CreateShortcut(String.Concat(deskTopFolderPath, "\", name.Trim, ".lnk"))
            MyShortcut.TargetPath       = appExecutablePath
            MyShortcut.WindowStyle      = 1S
            MyShortcut.Description      = ShortcutAddressbook & Space(1) & name.Trim
            MyShortcut.WorkingDirectory = Application.StartupPath
            MyShortcut.IconLocation     = String.Concat(appExecutablePath, ", 0")
            ' The file path is wrapped in quote characters so that a path containing spaces stays
            ' one argument.
            MyShortcut.Arguments        = String.Concat(" -L ", Chr(34), filePath.Trim, Chr(34))
            MyShortcut.Save()


        Catch ex As Exception
            MessageBox.Show(String.Concat(ShortcutError, vbCrLf + vbCrLf, ex.Message), MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Returning here skips the success message after a failure.
            Return
        End Try


        ' Report if successful
        If reportSucces Then
            MessageBox.Show(ShortcutSuccess, MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

End Class

End Namespace
