Namespace Interfaces

''' <summary>
''' An import plug-in: listed by name, description, category and image; Import runs it.
''' </summary>
Public Interface IImport
    ReadOnly Property Name As String
    ReadOnly Property Description As String
    ReadOnly Property Category As String
    ReadOnly Property Image As Drawing.Image

    Sub Import()
End Interface
End Namespace
