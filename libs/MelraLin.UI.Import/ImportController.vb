Imports MelraLin.UI.Import.Interfaces
Imports MelraLin.UI.Components.ItemBrowser
Imports System.Reflection
''' <summary>
''' Offers the import plug-ins found beside the program (melralin.ui.import*.dll) in a browser and
''' runs the chosen one.
''' </summary>
Public Class ImportController

    ''' <summary>
    ''' OK once the chosen plug-in's import has run; Cancel when the browser is left without a
    ''' choice.
    ''' </summary>
    Public Function ShowImportDialog() As DialogResult
        Using browser As New FrmBaseBrowser With {.Text = My.Resources.CommonLanguage.ImportBrowserTitle}
            For Each imp As IImport In LoadPlugins(Application.StartupPath)
                browser.BrowsableItems.Add(New FrmBaseBrowser.BrowseItem(imp.Name, imp.Description, imp.Category) With {.Image = imp.Image, .Tag = imp})
            Next
            If browser.ShowDialog() <> DialogResult.OK Then
                Return DialogResult.Cancel
            End If

            CType(browser.SelectedItem.Tag, IImport).Import()
        End Using
        Return DialogResult.OK
    End Function

    ''' <summary>
    ''' Creates one instance of every public, non-abstract IImport type with a public
    ''' parameterless constructor in the folder's melralin.ui.import*.dll files (this library
    ''' excluded). A file that fails to load is reported and skipped.
    ''' </summary>
    Friend Function LoadPlugins(ByVal folder As String) As IList(Of IImport)
        Dim pluginFiles = New IO.DirectoryInfo(folder).GetFiles("*.dll").Where(Function(f) f.Name.ToLower.StartsWith("melralin.ui.import") And f.Name.ToLower <> "melralin.ui.import.dll")

        Dim plugins As New List(Of IImport)
        For Each plugin As IO.FileInfo In pluginFiles
            Try
                Dim importAsm As Assembly = Assembly.LoadFrom(plugin.FullName)
                plugins.AddRange(From plug As Type In importAsm.GetTypes()
                                 Where plug.IsPublic And Not plug.IsAbstract And GetType(IImport).IsAssignableFrom(plug) And plug.GetConstructor(Type.EmptyTypes) IsNot Nothing
                                 Select DirectCast(Activator.CreateInstance(plug), IImport))
            Catch ex As Exception
                MessageBox.Show(String.Format(My.Resources.CommonLanguage.PluginLoadError, plugin.Name) & vbCrLf & vbCrLf & ex.Message, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Next
        Return plugins
    End Function

End Class
