' Lets the user pick a print plugin for contacts or companies and runs it. ShowPrintDialog needs
' Entities set first; LoadPlugins scans the startup folder, and LoadPlugin instantiates types
' implementing the interface that GetExportInterfaceName picks for T. The plugins are listed in
' FrmPrintBrowser before the chosen one prints.
Imports MelraLin.UI.Printing.Interfaces
Imports MelraLin.Domain.Entities
Imports System.IO
Imports System.Reflection
Public Class PrintController(Of T As EntityBase)
    Public Sub New()

    End Sub
    Public Sub New(ByVal ents As IEntityCollection(Of T))
        MyClass.New()
        Entities = ents
    End Sub

    Public Property Entities As IEnumerable(Of T)

    Public Function ShowPrintDialog() As DialogResult
        If Entities Is Nothing Then
            Throw New NullReferenceException("Entities can not be nothing")
        End If

        ' Count enumerates the sequence; an empty selection shows a message and returns Cancel
        ' before any plugin loads.
        If Entities.Count = 0 Then
            MessageBox.Show(My.Resources.CommonLanguage.SelectionEmpty, My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return Windows.Forms.DialogResult.Cancel
        End If

        Using p As New FrmPrintBrowser(LoadPlugins())
            p.ShowDialog()
            ' Any outcome other than OK, such as closing the browser, returns Cancel and prints
            ' nothing.
            If p.DialogResult <> DialogResult.OK Then
                Return DialogResult.Cancel
            End If

            ' The selected plugin is cast to the interface matching T; for any other T no branch
            ' runs and OK is still returned.
            If GetType(T) Is GetType(Contact) Then
                DirectCast(p.SelectedPrint, IPrintContacts).Print(Entities)
            ElseIf GetType(T) Is GetType(Company) Then
                DirectCast(p.SelectedPrint, IPrintCompanies).Print(Entities)
            End If
        End Using

        Return DialogResult.OK
    End Function

    Friend Function LoadPlugins() As IList(Of IPrint)
        Dim dir As New IO.DirectoryInfo(Application.StartupPath)
        Dim files As IO.FileInfo() = dir.GetFiles()
        Dim lFiles = From f As IO.FileInfo In files Select f
        ' Keeps files such as MelraLin.UI.Printing.Labels.dll: the prefix is compared in lower
        ' case, ".dll" case-sensitively, and melralin.ui.printing.dll itself is excluded.
        Dim pluginFiles = lFiles.Where(Function(f) f.Name.ToLower.StartsWith("melralin.ui.printing") And f.Name.EndsWith(".dll") And f.Name.ToLower <> "melralin.ui.printing.dll").ToList

        Dim plugins As New List(Of IPrint)

        For Each plugin As IO.FileInfo In pluginFiles
            plugins.AddRange(LoadPlugin(plugin.FullName))
        Next
        Return plugins

    End Function


    Private Function LoadPlugin(ByVal LoadPath As String) As IList(Of IPrint)
        Dim plugs As New List(Of IPrint)
        Try
            ' Import an assembly
            Dim importAsm As Assembly = Assembly.LoadFrom(LoadPath)

            'Verify interface type
            Dim query = From plug As Type In importAsm.GetTypes _
                        Where (plug.GetInterfaces.Contains(GetExportInterfaceName()) And plug.GetConstructor(Type.EmptyTypes) IsNot Nothing)

            ' Matches are built through parameterless constructors; nothing is added unless all
            ' succeed, so one failure empties this file's list.
            Dim l = (From plug As Type In query Select DirectCast(Activator.CreateInstance(plug), IPrint)).ToList

            plugs.AddRange(l)
        Catch ex As Exception
            ' Errors, including NotSupportedException for an unsupported T, are shown and
            ' swallowed so remaining files still load.
            MessageBox.Show("Er is een fout opgetreden tijdens het laden van de print plugins." & vbCrLf & vbCrLf & ex.Message, "Fout", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return plugs
    End Function

    Private Function GetExportInterfaceName() As Type
        If GetType(T) Is GetType(Contact) Then Return GetType(IPrintContacts)
        If GetType(T) Is GetType(Company) Then Return GetType(IPrintCompanies)

        Throw New NotSupportedException
    End Function

End Class
