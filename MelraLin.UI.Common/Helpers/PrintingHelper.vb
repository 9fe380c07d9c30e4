' Checks for at least one installed printer, showing an error message box and returning False when
' none is found.
Imports System.Drawing.Printing

Namespace Helpers

Public Class PrintingHelper

    Public Shared Function AnyPrinterInstalled() As Boolean

        If PrinterSettings.InstalledPrinters.Count <= 0 Then
            MessageBox.Show(My.Resources.CommonLanguage.NoPrintersFound, My.Resources.CommonLanguage.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Return True

    End Function

End Class
End Namespace
