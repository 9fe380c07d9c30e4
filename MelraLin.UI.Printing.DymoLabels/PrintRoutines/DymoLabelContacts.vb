' Offers DYMO label printing of contacts as a print routine, with the same localized title,
' description, category and image as the company routine, and always shown in the drop-down. Print
' asks for a .label template and gives up quietly if the dialog returns no path. It shows an error
' when no LabelWriter printer can be found. When more than one printer exists, the user selects
' one; then each contact is printed as a label through ContactLabelWriter.
Imports MelraLin.UI.Printing.Interfaces
Imports MelraLin.UI.Printing.DymoLabels.LabelWriter
Imports System.Drawing
Imports MelraLin.UI.Printing.DymoLabels.My.Resources
Imports MelraLin.Domain.Entities
Imports System.Windows.Forms
Namespace PrintRoutines
Public Class DymoLabelContacts
    Implements MelraLin.UI.Printing.Interfaces.IPrintContacts

    Public ReadOnly Property Name As String Implements Interfaces.IPrintRoutine(Of Domain.Entities.Contact).Name
        Get
            Return LanguageRecourse.DymoPrintTitle
        End Get
    End Property
    Public ReadOnly Property Description As String Implements Interfaces.IPrintRoutine(Of Domain.Entities.Contact).Description
        Get
            Return LanguageRecourse.DymoPrintDesription
        End Get
    End Property
    Public ReadOnly Property Category As String Implements Interfaces.IPrintRoutine(Of Domain.Entities.Contact).Category
        Get
            Return LanguageRecourse.DymoCategory
        End Get
    End Property
    Public ReadOnly Property Image As Drawing.Image Implements Interfaces.IPrintRoutine(Of Domain.Entities.Contact).Image
        Get
            Return My.Resources.BitmapRecourse.dymo
        End Get
    End Property
    Public ReadOnly Property ShowInDropDown As Boolean Implements Interfaces.IPrintRoutine(Of Domain.Entities.Contact).ShowInDropDown
        Get
            Return True
        End Get
    End Property
    Public Sub Print(ByVal ents As IEnumerable(Of Domain.Entities.Contact)) Implements Interfaces.IPrintEntity(Of Domain.Entities.Contact).Print
        Dim lab As New ContactLabelWriter
        Dim path As String = lab.BrowsePath
        ' A cancelled file dialog returns an empty name, which ends printing here.
        If Not String.IsNullOrEmpty(path) Then
            ' The guarded count is checked before BrowsePrinterOrSingle, which enumerates printers
            ' without catching failures.
            If lab.TryGetPrinterCount() = 0 Then
                MessageBox.Show(LanguageRecourse.NoDymoPrintersFound, LanguageRecourse.MessageBoxInformation, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            lab.Printer = lab.BrowsePrinterOrSingle()
            ' Nothing here means no printer was selected, and printing is skipped without a
            ' message.
            If Not lab.Printer Is Nothing Then
                ' The template path is assigned only after a printer is chosen, and Print loads it
                ' from SourceFilePath.
                lab.SourceFilePath = path
                lab.Print(ents)
            End If
        End If
    End Sub
End Class
End Namespace
