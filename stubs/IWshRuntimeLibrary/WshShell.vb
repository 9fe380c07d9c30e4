' Stands in for the Windows Script Host object model (IWshRuntimeLibrary, "Microsoft Windows
' Script Host Object Model"), which is COM and not to be had here. Only the members that
' MelraLin.UI.Common.Extern.Shortcut calls: SpecialFolders, CreateShortcut and the shortcut's
' properties and Save. Save writes the shortcut as a desktop-entry text file at the given path.
Imports System.IO
Imports System.Text

Public Class WshShell

    ''' <summary>
    ''' The path of a special folder by its name ("Desktop", "MyDocuments" ...).
    ''' </summary>
    Public ReadOnly Property SpecialFolders(name As String) As String
        Get
            Return Environment.GetFolderPath(CType([Enum].Parse(GetType(Environment.SpecialFolder), name, True), Environment.SpecialFolder))
        End Get
    End Property

    ''' <summary>
    ''' A new shortcut for the file at path; nothing is written until Save.
    ''' </summary>
    Public Function CreateShortcut(path As String) As IWshShortcut
        Return New WshShortcut(path)
    End Function

End Class

Public Interface IWshShortcut
    Property TargetPath As String
    Property WindowStyle As Integer
    Property Description As String
    Property WorkingDirectory As String
    Property IconLocation As String
    Property Arguments As String
    Sub Save()
End Interface

Friend Class WshShortcut
    Implements IWshShortcut

    Private ReadOnly _path As String

    Public Sub New(path As String)
        _path = path
    End Sub

    Public Property TargetPath As String Implements IWshShortcut.TargetPath
    Public Property WindowStyle As Integer Implements IWshShortcut.WindowStyle
    Public Property Description As String Implements IWshShortcut.Description
    Public Property WorkingDirectory As String Implements IWshShortcut.WorkingDirectory
    Public Property IconLocation As String Implements IWshShortcut.IconLocation
    Public Property Arguments As String Implements IWshShortcut.Arguments

    Public Sub Save() Implements IWshShortcut.Save
        Dim sb As New StringBuilder()
        sb.AppendLine("[Desktop Entry]")
        sb.AppendLine("Type=Application")
        sb.AppendLine("Name=" & Path.GetFileNameWithoutExtension(_path))
        sb.AppendLine("Comment=" & Description)
        sb.AppendLine("Exec=""" & TargetPath & """" & Arguments)
        sb.AppendLine("Path=" & WorkingDirectory)
        sb.AppendLine("Icon=" & IconLocation)
        File.WriteAllText(_path, sb.ToString())
    End Sub

End Class
