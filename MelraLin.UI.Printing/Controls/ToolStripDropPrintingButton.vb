Imports MelraLin.Domain.Entities

''' <summary>
''' Toolbar button that prints entities of type T: the button opens the print browser, its
''' drop-down lists the print plug-ins. EntityProvider, when set, gives the entities at the moment
''' of printing; otherwise Entities is printed.
''' </summary>
Public Class ToolStripDropPrintingButton(Of T As EntityBase)
    Inherits ToolStripSplitButton

    Private ReadOnly _dropDown As PrintDropDown(Of T)

    Public Sub New()
        MyBase.New(My.Resources.CommonLanguage.PrintButton, My.Resources.CommonLanguage.printer)
        Me.TextImageRelation = TextImageRelation.ImageAboveText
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

    Protected Overrides Sub OnButtonClick(ByVal e As EventArgs)
        MyBase.OnButtonClick(e)
        ShowBrowseDialog()
    End Sub
End Class

Public Class ToolStripDropContactPrintingButton
    Inherits ToolStripDropPrintingButton(Of Contact)
End Class

Public Class ToolStripDropCompanyPrintingButton
    Inherits ToolStripDropPrintingButton(Of Company)
End Class
