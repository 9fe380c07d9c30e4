Imports MelraLin.Domain.Entities
Namespace Interfaces

''' <summary>
''' The members of IPrint as the plug-ins name them.
''' </summary>
Public Interface IPrintBase
    Inherits IPrint
End Interface

''' <summary>
''' A print routine listed for entities of type T.
''' </summary>
Public Interface IPrintRoutine(Of T As EntityBase)
    Inherits IPrintBase
End Interface

''' <summary>
''' A print routine that prints entities of type T.
''' </summary>
Public Interface IPrintEntity(Of T As EntityBase)
    Inherits IPrintRoutine(Of T), IPrintEntities(Of T)
End Interface

''' <summary>
''' Plug-ins implementing this are offered when contacts are printed.
''' </summary>
Public Interface IPrintContacts
    Inherits IPrintEntity(Of Contact)
End Interface

''' <summary>
''' Plug-ins implementing this are offered when companies are printed.
''' </summary>
Public Interface IPrintCompanies
    Inherits IPrintEntity(Of Company)
End Interface
End Namespace
