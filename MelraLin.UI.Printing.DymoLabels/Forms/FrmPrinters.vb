Imports DYMO.Label.Framework

Namespace Forms
''' <summary>
''' Lets the user choose one of several label printers. SelectedPrinter is Nothing when the dialog
''' is cancelled.
''' </summary>
Public Class FrmPrinters

    ''' <summary>
    ''' Printer names are added in the order the collection enumerates, and the collection is then
    ''' copied to _printers; SelectedPrinter uses the list-box index to index that list, so both
    ''' rely on the same enumeration order.
    ''' </summary>
    Public Sub New(ByVal printers As IPrinters)
        InitializeComponent()
        Me.Text = My.Resources.LanguageRecourse.PrintersFormTitle
        For Each printer As IPrinter In printers
            Me.LstPrinters.Items.Add(printer.Name)
        Next
        Me._printers = printers.ToList
        ' Preselects the first printer so a choice exists without a click; with no printers the
        ' index stays -1 and SelectedPrinter returns Nothing.
        If Me.LstPrinters.Items.Count > 0 Then Me.LstPrinters.SelectedIndex = 0
    End Sub

    Private ReadOnly _printers As IList(Of IPrinter)

    Public ReadOnly Property SelectedPrinter As IPrinter
        Get
            If Me.DialogResult <> DialogResult.OK OrElse Me.LstPrinters.SelectedIndex < 0 Then Return Nothing
            Return Me._printers(Me.LstPrinters.SelectedIndex)
        End Get
    End Property

    Private Sub LstPrinters_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles LstPrinters.DoubleClick
        ' Double-clicking a printer sets DialogResult, which closes the modal form with OK.
        If Me.LstPrinters.SelectedIndex >= 0 Then Me.DialogResult = DialogResult.OK
    End Sub

End Class
End Namespace
