' Stands in for DYMO.Label.Framework.Label (the DYMO label printer SDK): a label read from its XML;
' Print writes the label to the folder named by the environment variable MELRALIN_LABELOUT
' (default: melralin-labels in the temporary folder), one file per printed label, named after the
' printer, so what was printed can be read.
Imports System.IO
Imports System.Threading
Imports System.Xml

Public Class Label

    Public Const OutputSetting As String = "MELRALIN_LABELOUT"

    Private Shared _printed As Integer

    Private ReadOnly _doc As XmlDocument

    Private Sub New(ByVal doc As XmlDocument)
        Me._doc = doc
    End Sub

    Public Shared Function OpenXml(ByVal xml As String) As Label
        Dim doc As New XmlDocument
        doc.XmlResolver = Nothing
        doc.LoadXml(xml)
        Return New Label(doc)
    End Function

    Public Sub Print(ByVal printer As IPrinter)
        If printer Is Nothing Then Throw New ArgumentNullException("printer")
        Dim folder As String = Environment.GetEnvironmentVariable(OutputSetting)
        If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Path.GetTempPath(), "melralin-labels")
        Directory.CreateDirectory(folder)

        Dim name As String = printer.Name
        For Each c As Char In Path.GetInvalidFileNameChars()
            name = name.Replace(c, "_"c)
        Next
        Me._doc.Save(Path.Combine(folder, String.Format("{0}-{1:yyyyMMdd-HHmmss}-{2}-{3:D4}.label", name, DateTime.Now, Diagnostics.Process.GetCurrentProcess().Id, Interlocked.Increment(_printed))))
    End Sub

End Class
