Imports MelraLin.Domain.Entities

''' <summary>
''' Context-menu item that prints entities of type T: its sub-menu lists the print plug-ins and
''' opens the print browser. EntityProvider, when set, gives the entities at the moment of
''' printing; otherwise Entities is printed.
''' </summary>
Public Class ToolStripMenuPrinting(Of T As EntityBase)
    Inherits ToolStripMenuItem

    Private ReadOnly _dropDown As PrintDropDown(Of T)

    Public Sub New()
        MyBase.New(My.Resources.CommonLanguage.PrintButton, My.Resources.CommonLanguage.printer)
        _dropDown = New PrintDropDown(Of T)(Me, AddressOf GetEntities)
    End Sub

    Public Property Entities As IEnumerable(Of T)

    Public Property EntityProvider As Func(Of IEnumerable(Of T))

    Private Function GetEntities() As IEnumerable(Of T)
        If EntityProvider IsNot Nothing Then Return EntityProvider.Invoke()
        Return Entities
    End Function

    Public Sub ShowBrowseDialog()
        _dropDown.ShowBrowseDialog()
    End Sub
End Class

Public Class ToolStripMenuContactPrinting
    Inherits ToolStripMenuPrinting(Of Contact)
End Class

Public Class ToolStripMenuCompanyPrinting
    Inherits ToolStripMenuPrinting(Of Company)
End Class
