' Base for printing one DYMO label per entity from a .label XML template. Callers set
' SourceFilePath and Printer and then call Print. Print loads the template once, clones it for
' each entity, rewrites the text of String elements through the subclass's ReplaceText, and sends
' each result to the printer. The browse helpers let the user pick the template file and a
' LabelWriter printer.
Imports System.Xml
Imports DYMO.Label.Framework
Imports System.Windows.Forms
Imports MelraLin.UI.Printing.DymoLabels.Forms
Namespace LabelWriter
Public MustInherit Class LabelController(Of T As Domain.Entities.EntityBase)

#Region "Properties"
    Public Property SourceFilePath As String
    Public Property Printer As IPrinter
#End Region

#Region "Methods: abstract"
    Protected MustOverride Function ReplaceText(ByVal str As String, ByVal ent As T) As String
#End Region

#Region "Methods: implemented"
    Public Sub Print(ByVal ents As IEnumerable(Of T))
        Dim doc As New XmlDocument
        Try
            ' If the template cannot be read or parsed, an error box is shown and no labels are
            ' printed.
            doc.Load(Me.SourceFilePath)
        Catch ex As Exception
            MessageBox.Show(My.Resources.LanguageRecourse.UnableToLoadXMLMessage & Environment.NewLine & Environment.NewLine & ex.Message, My.Resources.LanguageRecourse.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        For Each ent In ents
            ' The clone keeps the loaded template's placeholders intact for the next entity.
            ' Editing doc directly would give the second label the first entity's values, because
            ' its tokens would already be replaced.
            Dim doc2 As XmlDocument = DirectCast(doc.Clone, XmlDocument)
            ' Only elements named "String" are rewritten; all other nodes pass through unchanged.
            Dim lst As XmlNodeList = doc2.GetElementsByTagName("String")
            For Each node As XmlNode In lst
                node.InnerText = Me.ReplaceText(node.InnerText, ent)
            Next
            Dim lbl = DYMO.Label.Framework.Label.OpenXml(doc2.InnerXml)
            lbl.Print(Me.Printer)
        Next


    End Sub

    Public Function BrowsePath() As String
        Dim OFD As New OpenFileDialog
        With OFD
            .AddExtension = True
            .CheckPathExists = True
            .Filter = "*.label|*.label"
        End With
        OFD.ShowDialog()
        ' The ShowDialog result is ignored. On cancel, FileName stays empty, which callers treat
        ' as "no file chosen".
        Return OFD.FileName.Trim()
    End Function
    Public Function TryGetPrinterCount() As Integer
        Try
            ' Any failure while enumerating printers is reported as zero printers.
            Return DYMO.Label.Framework.Framework.GetLabelWriterPrinters.Count
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function BrowsePrinter() As DYMO.Label.Framework.IPrinter
        Dim printers As IPrinters = DYMO.Label.Framework.Framework.GetLabelWriterPrinters()
        Using frm As New FrmPrinters(printers)
            frm.ShowDialog()
            Return frm.SelectedPrinter
        End Using
    End Function
    Public Function BrowsePrinterOrSingle() As DYMO.Label.Framework.IPrinter
        Dim printers As IPrinters = DYMO.Label.Framework.Framework.GetLabelWriterPrinters()

        Dim prnt As IPrinter = Nothing
        ' With several printers the user chooses one in a dialog, a single printer is used without
        ' asking, and with none the result is Nothing.
        If printers.Count > 1 Then
            prnt = BrowsePrinter()
        ElseIf printers.Count = 1 Then
            prnt = printers.First
        End If
        Return prnt
    End Function
#End Region


End Class
End Namespace
