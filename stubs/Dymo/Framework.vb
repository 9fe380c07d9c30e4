' Stands in for DYMO.Label.Framework (the DYMO label printer SDK), which can't be had here: the
' label printers are the names listed in the environment variable MELRALIN_LABELPRINTERS
' (separated by ";"; none when it is not set).
Imports System.Collections.Generic
Imports System.Linq

''' <summary>
''' A label printer.
''' </summary>
Public Interface IPrinter
    ReadOnly Property Name As String
End Interface

''' <summary>
''' The label printers found.
''' </summary>
Public Interface IPrinters
    Inherits IEnumerable(Of IPrinter)
End Interface

Public Class Framework

    Public Const PrintersSetting As String = "MELRALIN_LABELPRINTERS"

    Public Shared Function GetLabelWriterPrinters() As IPrinters
        Dim names As String = Environment.GetEnvironmentVariable(PrintersSetting)
        Dim printers As New LabelWriterPrinters
        If Not String.IsNullOrEmpty(names) Then
            printers.AddRange(From name In names.Split(";"c) Where name.Trim.Length > 0 Select New LabelWriterPrinter(name.Trim))
        End If
        Return printers
    End Function

    Private Class LabelWriterPrinters
        Inherits List(Of IPrinter)
        Implements IPrinters
    End Class

    Private Class LabelWriterPrinter
        Implements IPrinter

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String Implements IPrinter.Name
    End Class

End Class
