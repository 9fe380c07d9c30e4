Imports MelraLin.Domain.Entities
Namespace Interfaces

''' <summary>
''' Members shared by every export plug-in; exporting itself lives on the typed interfaces.
''' </summary>
Public Interface IExport
    ReadOnly Property Name As String
    ReadOnly Property Description As String
    ReadOnly Property Category As String
    ReadOnly Property Image As Drawing.Image
End Interface

''' <summary>
''' Plug-ins implementing this are offered when contacts are exported.
''' </summary>
Public Interface IExportContacts
    Inherits IExport

    Sub Export(ByVal ents As IEnumerable(Of Contact))
End Interface

''' <summary>
''' Plug-ins implementing this are offered when companies are exported.
''' </summary>
Public Interface IExportCompanies
    Inherits IExport

    Sub Export(ByVal ents As IEnumerable(Of Company))
End Interface
End Namespace
