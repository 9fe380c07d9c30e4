Imports System.Drawing.Printing
Imports MelraLin.Printing.Labels.Content
Imports MelraLin.Printing.Labels.IO
Imports MelraLin.Printing.Labels.PrintDocuments
Imports MelraLin.Printing.Labels.SheetEditor
Imports MelraLin.Printing.Labels.Sheets
Imports Xunit

Public Class PrintingLabelsTests

    <UiFact>
    Public Sub SheetFileWrittenByTheEditorReadsBackAndTheEditorPrintsASheet()
        ' Margins are given as left, right, top and bottom; sheet b has none, and its
        ' labels-per-sheet figure is checked below.
        Dim a As New FriendlyLabelSheet With {.Name = "L7160", .Category = "Avery", .Label = New Size(250, 150),
            .Rows = 7, .Columns = 3, .LabelRowSpacing = 0, .LabelColumnSpacing = 10, .PageMargins = New Margins(28, 28, 60, 60)}
        Dim b As New FriendlyLabelSheet With {.Name = "D100", .Category = "DECAdry", .Label = New Size(300, 100),
            .Rows = 10, .Columns = 2, .LabelRowSpacing = 5, .LabelColumnSpacing = 20}
        Dim path As String = IO.Path.GetTempFileName()
        Try
            ' Both sheets go into one file; Load returns them in file order, which the category
            ' check confirms.
            Call New LabelWriter().writeXML({a, b}, path)
            Dim sheets As List(Of LabelSheet) = New LabelReader().Load(path).ToList()

            Assert.Equal({"Avery", "DECAdry"}, sheets.Select(Function(s) s.Category))
            Dim l7160 As LabelSheet = sheets(0)
            Assert.Equal("L7160", l7160.Name)
            Assert.Equal(New Size(250, 150), l7160.Label)
            Assert.Equal({7, 3, 0, 10}, {l7160.Rows, l7160.Columns, l7160.LabelRowSpacing, l7160.LabelColumnSpacing})
            Assert.Equal(New Margins(28, 28, 60, 60), l7160.Margins)
            ' Sheet b has 10 rows of 2 columns, so 20 labels.
            Assert.Equal(20, sheets(1).LabelsPerSheet())
        Finally
            IO.File.Delete(path)
        End Try

        ' Printed as in the editor: after its preview has shown a new sheet's test page.
        Using editor As New FrmMain
            ' The editor must be shown and its new sheet painted before Print, matching the order
            ' in the program.
            editor.Show()
            editor.TlbMainAddNewLabel.PerformClick()
            editor.Refresh()
            ' One second back, so a PDF whose time stamp falls within the current second still
            ' counts.
            Dim since As DateTime = DateTime.UtcNow.AddSeconds(-1)
            PrintingTests.AnsweringDialogs(AddressOf editor.Print)
            Assert.True(PrintingTests.Printed(since, "8"))
        End Using
    End Sub

End Class
