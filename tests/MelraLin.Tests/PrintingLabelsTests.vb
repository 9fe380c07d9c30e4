Imports System.Drawing.Printing
Imports MelraLin.Printing.Labels.Content
Imports MelraLin.Printing.Labels.IO
Imports MelraLin.Printing.Labels.PrintDocuments
Imports MelraLin.Printing.Labels.SheetEditor
Imports MelraLin.Printing.Labels.Sheets
Imports Xunit

Public Class PrintingLabelsTests

    Private Class CountingContent
        Implements IContent
        Public Shared Drawn As New List(Of Rectangle)
        Public Sub Draw(ByVal g As Graphics, ByVal bounds As Rectangle) Implements IContent.Draw
            Drawn.Add(bounds)
        End Sub
    End Class

    <Fact>
    Public Sub SheetFileWrittenByTheEditorReadsBack()
        Dim a As New FriendlyLabelSheet With {.Name = "L7160", .Category = "Avery", .Label = New Size(250, 150),
            .Rows = 7, .Columns = 3, .LabelRowSpacing = 0, .LabelColumnSpacing = 10, .PageMargins = New Margins(28, 28, 60, 60)}
        Dim b As New FriendlyLabelSheet With {.Name = "D100", .Category = "DECAdry", .Label = New Size(300, 100),
            .Rows = 10, .Columns = 2, .LabelRowSpacing = 5, .LabelColumnSpacing = 20}
        Dim path As String = IO.Path.GetTempFileName()
        Try
            Call New LabelWriter().writeXML({a, b}, path)
            Dim sheets As List(Of LabelSheet) = New LabelReader().Load(path).ToList()

            Assert.Equal({"Avery", "DECAdry"}, sheets.Select(Function(s) s.Category))
            Dim l7160 As LabelSheet = sheets(0)
            Assert.Equal("L7160", l7160.Name)
            Assert.Equal(New Size(250, 150), l7160.Label)
            Assert.Equal({7, 3, 0, 10}, {l7160.Rows, l7160.Columns, l7160.LabelRowSpacing, l7160.LabelColumnSpacing})
            Assert.Equal(New Margins(28, 28, 60, 60), l7160.Margins)
            Assert.Equal(20, sheets(1).LabelsPerSheet())
        Finally
            IO.File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub LabelDocumentFillsTheSheetFromTheStartLabelThenStartsNewPages()
        ' 2 x 3 labels and the first page starts at label 3: it takes 4 of the 8 labels, the first
        ' in row 2, column 1, and the second page takes the other 4 from the top left.
        Dim sheet As New LabelSheet With {.Name = "T", .Label = New Size(300, 200), .Rows = 3, .Columns = 2,
            .LabelRowSpacing = 10, .LabelColumnSpacing = 20, .Margins = New Margins(50, 50, 40, 40)}
        Dim doc As New LabelDocument With {.LabelSheet = sheet, .StartLabelOffset = 3}
        doc.Content = Enumerable.Range(1, 8).Select(Function(i) CType(New CountingContent, IContent)).ToList()
        CountingContent.Drawn.Clear()

        Dim controller As New PreviewPrintController
        doc.PrintController = controller
        doc.Print()

        Assert.Equal(2, controller.GetPreviewPageInfo().Length)
        Assert.Equal(8, CountingContent.Drawn.Count)
        Assert.Equal(New Rectangle(50, 250, 300, 200), CountingContent.Drawn(0))
        Assert.Equal(New Rectangle(50, 40, 300, 200), CountingContent.Drawn(4))
    End Sub

End Class
