Imports MelraLin.UI.Export.Excel.My.Resources

Namespace Processors
    Public Class ExcelLocator
        Public ReadOnly Property IsPresent As Boolean
        Public Sub New()
            Try
                ' Creating and at once releasing an instance shows Excel is registered and can
                ' start. Without the ProgID, CreateObject throws and lands in the Catch. Only a COM
                ' instance is released; a managed one is left to the garbage collector.
                Dim oExcel As Object = CreateObject("Excel.Application")
                If System.Runtime.InteropServices.Marshal.IsComObject(oExcel) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oExcel)
                _IsPresent = True
            Catch ex As Exception
                _IsPresent = False
                ' The error dialog appears from the constructor, before any export starts.
                System.Windows.Forms.MessageBox.Show(LanguageRecourse.LocateExcelNotFoundDescription, LanguageRecourse.LocateExcelNotFoundTitile, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End Try
        End Sub
    End Class
End Namespace
