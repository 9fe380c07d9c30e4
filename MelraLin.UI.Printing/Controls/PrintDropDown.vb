Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Printing.Interfaces

''' <summary>
''' Fills a print button's or print menu's drop-down each time it opens: every plug-in that shows
''' in drop-downs prints the entities at once; the last item opens the print browser.
''' </summary>
Friend Class PrintDropDown(Of T As EntityBase)
    Private ReadOnly _owner As ToolStripDropDownItem
    Private ReadOnly _entities As Func(Of IEnumerable(Of T))

    Public Sub New(ByVal owner As ToolStripDropDownItem, ByVal entities As Func(Of IEnumerable(Of T)))
        _owner = owner
        _entities = entities
        ' Plug-ins are loaded only when the drop-down opens; until then it holds the browse item.
        AddBrowseItem()
        AddHandler owner.DropDownOpening, AddressOf FillDropDown
    End Sub

    Private Sub FillDropDown(ByVal sender As Object, ByVal e As EventArgs)
        _owner.DropDownItems.Clear()
        For Each prnt As IPrint In New PrintController(Of T)().LoadPlugins().Where(Function(p) p.ShowInDropDown)
            Dim plugin = DirectCast(prnt, IPrintEntities(Of T))
            _owner.DropDownItems.Add(prnt.Name, prnt.Image, Sub() Print(plugin))
        Next
        If _owner.DropDownItems.Count > 0 Then _owner.DropDownItems.Add(New ToolStripSeparator)
        AddBrowseItem()
    End Sub

    Private Sub AddBrowseItem()
        _owner.DropDownItems.Add(My.Resources.CommonLanguage.PrintMore, Nothing, Sub() ShowBrowseDialog())
    End Sub

    Private Sub Print(ByVal plugin As IPrintEntities(Of T))
        Dim ents As IEnumerable(Of T) = _entities()
        ' Like the print browser, an empty selection prints nothing.
        If ents Is Nothing OrElse Not ents.Any() Then
            MessageBox.Show(My.Resources.CommonLanguage.SelectionEmpty, My.Resources.CommonLanguage.MessageBoxMessage, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        plugin.Print(ents)
    End Sub

    Public Sub ShowBrowseDialog()
        Dim pc As New PrintController(Of T) With {.Entities = _entities()}
        pc.ShowPrintDialog()
    End Sub
End Class
