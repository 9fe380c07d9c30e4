Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Export
Imports MelraLin.UI.Export.Interfaces
Imports MelraLin.UI.Import
Imports MelraLin.UI.Import.Interfaces
Imports Xunit

' Plug-ins the controllers find when this assembly is copied under a plug-in file name. They
' report through the AppDomain, which a second loaded copy of the assembly shares.
Public Class HostsTestExportContacts
    Implements IExportContacts
    Public ReadOnly Property Name As String = "contacts" Implements IExport.Name
    Public ReadOnly Property Description As String Implements IExport.Description
    Public ReadOnly Property Category As String Implements IExport.Category
    Public ReadOnly Property Image As Drawing.Image Implements IExport.Image
    Public Sub Export(ents As IEnumerable(Of Contact)) Implements IExportContacts.Export
        AppDomain.CurrentDomain.SetData("HostsTests.Exported", ents.Count())
    End Sub
End Class

Public Class HostsTestExportCompanies
    Implements IExportCompanies
    Public ReadOnly Property Name As String = "companies" Implements IExport.Name
    Public ReadOnly Property Description As String Implements IExport.Description
    Public ReadOnly Property Category As String Implements IExport.Category
    Public ReadOnly Property Image As Drawing.Image Implements IExport.Image
    Public Sub Export(ents As IEnumerable(Of Company)) Implements IExportCompanies.Export
    End Sub
End Class

Public Class HostsTestImport
    Implements IImport
    Public ReadOnly Property Name As String = "import" Implements IImport.Name
    Public ReadOnly Property Description As String Implements IImport.Description
    Public ReadOnly Property Category As String Implements IImport.Category
    Public ReadOnly Property Image As Drawing.Image Implements IImport.Image
    Public Sub Import() Implements IImport.Import
        AppDomain.CurrentDomain.SetData("HostsTests.Imported", True)
    End Sub
End Class

Public Class HostsTests

    ''' <summary>A fresh folder holding this assembly under each of the given names.</summary>
    Private Shared Function PluginFolder(ParamArray names As String()) As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(dir)
        For Each name In names
            IO.File.Copy(GetType(HostsTests).Assembly.Location, IO.Path.Combine(dir, name))
        Next
        Return dir
    End Function

    <Fact>
    Public Sub ExportControllerLoadsTheExportsForItsTypeAndRunsTheChosenOne()
        ' The host library's own file name is skipped; companies' exports are not offered for contacts.
        Dim dir = PluginFolder("MelraLin.UI.Export.Tests.dll", "MelraLin.UI.Export.dll", "Other.dll")
        Dim ctrl As New ExportController(Of Contact)(New Contact() {New Contact, New Contact})

        Dim plugin = Assert.Single(ctrl.LoadPlugins(dir))
        Assert.Equal("contacts", plugin.Name)
        ctrl.Export(plugin)
        Assert.Equal(2, AppDomain.CurrentDomain.GetData("HostsTests.Exported"))
        Assert.Equal("companies", Assert.Single(New ExportController(Of Company)().LoadPlugins(dir)).Name)
    End Sub

    <Fact>
    Public Sub ImportControllerLoadsTheImportPlugins()
        Dim plugin = Assert.Single(New ImportController().LoadPlugins(PluginFolder("MelraLin.UI.Import.Tests.dll", "MelraLin.UI.Import.dll")))
        plugin.Import()
        Assert.Equal(True, AppDomain.CurrentDomain.GetData("HostsTests.Imported"))
    End Sub

End Class
