Imports MelraLin.Printing.Labels.Content
Imports MelraLin.UI.Printing.Labels.LabelPrinters.Tools

Namespace LabelPrinters
    ''' <summary>
    ''' The filled text of one label, drawn in the template's font from the label's top left corner.
    ''' </summary>
    Public Class TextContent
        Implements IContent

        Public Sub New(ByVal text As String, ByVal font As Font)
            Me.Text = text
            Me.Font = font
        End Sub

        Public ReadOnly Property Text As String

        Public ReadOnly Property Font As Font

        Public Sub Draw(ByVal g As Graphics, ByVal bounds As Rectangle) Implements IContent.Draw
            g.DrawString(Me.Text, Me.Font, Brushes.Black, New RectangleF(bounds.X, bounds.Y, bounds.Width, bounds.Height))
        End Sub

        ''' <summary>
        ''' One label per entity and copy, in the order of the entities: the label text with the
        ''' entity's values filled in (fill) and the row tools applied.
        ''' </summary>
        Public Shared Function ForEntities(Of T)(ByVal ents As IEnumerable(Of T), ByVal copies As Integer, ByVal template As LabelTemplate, ByVal fill As Func(Of String, T, String)) As IList(Of IContent)
            Dim tool As New TextTool
            Dim content As New List(Of IContent)
            For Each ent As T In ents
                Dim text As String = tool.Execute(fill(If(template.LabelText, String.Empty), ent))
                For copy As Integer = 1 To copies
                    content.Add(New TextContent(text, template.Font))
                Next
            Next
            Return content
        End Function

    End Class
End Namespace
