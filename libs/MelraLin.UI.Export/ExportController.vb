Imports MelraLin.UI.Export.Interfaces
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Components.ItemBrowser
Imports System.Reflection
''' <summary>
''' Offers the export plug-ins found beside the program (melralin.ui.export*.dll) in a browser and
''' runs the chosen one on Entities. Only Contact and Company are supported as T.
''' </summary>
Public Class ExportController(Of T As EntityBase)
    Public Sub New()

    End Sub
    Public Sub New(ByVal ents As IEnumerable(Of T))
        MyClass.New()
        Entities = ents
    End Sub

    Public Property Entities As IEnumerable(Of T)

    Public Function ShowExportDialog() As DialogResult
        If Entities Is Nothing Then
            Throw New NullReferenceException("Entities can not be nothing")
        End If

        ' As with printing, an empty selection never opens the browser.
        If Not Entities.Any() Then
            MessageBox.Show(My.Resources.CommonLanguage.SelectionEmpty, My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return DialogResult.Cancel
        End If

        Using browser As New FrmBaseBrowser With {.Text = My.Resources.CommonLanguage.ExportBrowserTitle}
            For Each exp As IExport In LoadPlugins(Application.StartupPath)
                browser.BrowsableItems.Add(New FrmBaseBrowser.BrowseItem(exp.Name, exp.Description, exp.Category) With {.Image = exp.Image, .Tag = exp})
            Next
            If browser.ShowDialog() <> DialogResult.OK Then
                Return DialogResult.Cancel
            End If

            Export(CType(browser.SelectedItem.Tag, IExport))
        End Using
        Return DialogResult.OK
    End Function

    ''' <summary>
    ''' Hands Entities to the plug-in's export for T.
    ''' </summary>
    Friend Sub Export(ByVal exp As IExport)
        If GetType(T) Is GetType(Contact) Then
            DirectCast(exp, IExportContacts).Export(Entities)
        ElseIf GetType(T) Is GetType(Company) Then
            DirectCast(exp, IExportCompanies).Export(Entities)
        End If
    End Sub

    ''' <summary>
    ''' Creates one instance of every public, non-abstract type with a public parameterless
    ''' constructor that implements the export interface for T, in the folder's
    ''' melralin.ui.export*.dll files (this library excluded). A file that fails to load is
    ''' reported and skipped.
    ''' </summary>
    Friend Function LoadPlugins(ByVal folder As String) As IList(Of IExport)
        Dim exportInterface As Type = GetExportInterface()
        Dim pluginFiles = New IO.DirectoryInfo(folder).GetFiles("*.dll").Where(Function(f) f.Name.ToLower.StartsWith("melralin.ui.export") And f.Name.ToLower <> "melralin.ui.export.dll")

        Dim plugins As New List(Of IExport)
        For Each plugin As IO.FileInfo In pluginFiles
            Try
                Dim importAsm As Assembly = Assembly.LoadFrom(plugin.FullName)
                plugins.AddRange(From plug As Type In importAsm.GetTypes()
                                 Where plug.IsPublic And Not plug.IsAbstract And exportInterface.IsAssignableFrom(plug) And plug.GetConstructor(Type.EmptyTypes) IsNot Nothing
                                 Select DirectCast(Activator.CreateInstance(plug), IExport))
            Catch ex As Exception
                MessageBox.Show(String.Format(My.Resources.CommonLanguage.PluginLoadError, plugin.Name) & vbCrLf & vbCrLf & ex.Message, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Next
        Return plugins
    End Function

    Private Function GetExportInterface() As Type
        If GetType(T) Is GetType(Contact) Then Return GetType(IExportContacts)
        If GetType(T) Is GetType(Company) Then Return GetType(IExportCompanies)

        Throw New NotSupportedException
    End Function

End Class
