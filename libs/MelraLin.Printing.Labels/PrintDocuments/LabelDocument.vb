Imports System.Drawing.Printing
Imports MelraLin.Printing.Labels.Content
Imports MelraLin.Printing.Labels.Sheets

Namespace PrintDocuments
    ''' <summary>
    ''' Prints labels on a label sheet: each item of Content goes into the next label, along the
    ''' rows from the top left, and a new page starts when the sheet is full. The first page starts
    ''' at label StartLabelOffset (1 is the first label), so a sheet already partly used can be
    ''' printed on. TestPage draws the outline and number of every label used.
    ''' </summary>
    Public Class LabelDocument
        Inherits PrintDocument

        ''' <summary>
        ''' Index of the next Content item to print; reset when printing begins.
        ''' </summary>
        Private _nextContent As Integer
        Private _firstPage As Boolean

        Public Sub New()
            MyBase.New()
            Me.StartLabelOffset = 1
        End Sub

        Public Property LabelSheet As LabelSheet

        Public Property TestPage As Boolean

        Public Property StartLabelOffset As Integer

        Public Property Content As IList(Of IContent)

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            Me._nextContent = 0
            Me._firstPage = True
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim sheet As LabelSheet = Me.LabelSheet
            Dim count As Integer = If(Me.Content Is Nothing, 0, Me.Content.Count)

            If sheet Is Nothing OrElse sheet.LabelsPerSheet() <= 0 Then
                e.HasMorePages = False
                Return
            End If

            Dim g As Graphics = e.Graphics
            ' On paper the origin is the printable area's corner; the sheet is measured from the
            ' paper's edge.
            If Not Me.PrintController.IsPreview Then
                g.TranslateTransform(-e.PageSettings.HardMarginX, -e.PageSettings.HardMarginY)
            End If

            Dim first As Integer = If(Me._firstPage, Math.Max(Me.StartLabelOffset, 1) - 1, 0)
            Me._firstPage = False

            Using numberFont As New Font(FontFamily.GenericSansSerif, 8)
                For index As Integer = first To sheet.LabelsPerSheet() - 1
                    If Not Me.TestPage AndAlso Me._nextContent >= count Then Exit For

                    Dim bounds As New Rectangle(sheet.Margins.Left + (index Mod sheet.Columns) * (sheet.Label.Width + sheet.LabelColumnSpacing),
                                                sheet.Margins.Top + (index \ sheet.Columns) * (sheet.Label.Height + sheet.LabelRowSpacing),
                                                sheet.Label.Width, sheet.Label.Height)
                    If Me.TestPage Then
                        g.DrawRectangle(Pens.Gray, bounds)
                        g.DrawString((index + 1).ToString, numberFont, Brushes.Gray, bounds.Location)
                    End If

                    If Me._nextContent < count Then
                        Dim state = g.Save()
                        g.SetClip(bounds)
                        Me.Content(Me._nextContent).Draw(g, bounds)
                        g.Restore(state)
                        Me._nextContent += 1
                    End If
                Next
            End Using

            e.HasMorePages = Me._nextContent < count
        End Sub

    End Class
End Namespace
