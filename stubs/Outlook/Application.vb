' Stands in for Microsoft Outlook's object model (Microsoft.Office.Interop.Outlook), which is COM and
' not to be had here. Only what MelraLin.UI.Import.Outlook's ReaderController calls: the application,
' its MAPI namespace, the default contacts folder, its items and the contact items' fields.
' The contacts folder is a folder of vCard (.vcf) files named by the environment variable
' MELRALIN_OUTLOOK_CONTACTS; each card in them is one contact item.
Imports System.IO
Imports System.Runtime.InteropServices

Public Enum OlDefaultFolders
    olFolderContacts
End Enum

Public Enum OlGender
    olUnspecified
    olFemale
    olMale
End Enum

''' <summary>
''' The running mail client. Without MELRALIN_OUTLOOK_CONTACTS there is none, as on a machine
''' without Outlook.
''' </summary>
Public Class Application

    Public Const ContactsFolderVariable As String = "MELRALIN_OUTLOOK_CONTACTS"

    Private ReadOnly _contactsFolder As String

    Public Sub New()
        _contactsFolder = Environment.GetEnvironmentVariable(ContactsFolderVariable)
        If String.IsNullOrEmpty(_contactsFolder) Then
            Throw New COMException("Outlook is not available: set " & ContactsFolderVariable & " to a folder of vCard (.vcf) files.")
        End If
    End Sub

    Public Function GetNamespace(ByVal type As String) As [NameSpace]
        Return New [NameSpace](_contactsFolder)
    End Function

End Class

Public Class [NameSpace]

    Private ReadOnly _contactsFolder As String

    Friend Sub New(ByVal contactsFolder As String)
        _contactsFolder = contactsFolder
    End Sub

    Public Function GetDefaultFolder(ByVal folder As OlDefaultFolders) As MAPIFolder
        Return New MAPIFolder(_contactsFolder)
    End Function

End Class

Public Class MAPIFolder

    Private ReadOnly _path As String

    Friend Sub New(ByVal path As String)
        _path = path
    End Sub

    ''' <summary>
    ''' The cards of every .vcf file in the folder, read anew on each call, files in name order.
    ''' </summary>
    Public ReadOnly Property Items As Items
        Get
            Dim result As New Items
            For Each file As String In Directory.GetFiles(_path, "*.vcf").OrderBy(Function(f) f, StringComparer.Ordinal)
                result.AddRange(VCardReader.Read(IO.File.ReadAllText(file)))
            Next
            Return result
        End Get
    End Property

End Class

Public Class Items
    Inherits List(Of Object)
End Class
