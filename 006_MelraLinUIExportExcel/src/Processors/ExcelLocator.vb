Imports MelraLin.UI.Export.Excel.My.Resources

Namespace Processors
    Public Class ExcelLocator
        Public ReadOnly Property IsPresent As Boolean
        Public Sub New()
            Try
                ' Creating and at once releasing an instance shows Excel is registered and can
                ' start. Without the ProgID, CreateInstance throws and lands in the Catch.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(System.Activator.CreateInstance(System.Type.GetTypeFromProgID("Excel.Application")))
                _IsPresent = True
            Catch ex As Exception
                _IsPresent = False
                ' The error dialog appears from the constructor, before any export starts.
                System.Windows.Forms.MessageBox.Show(LanguageRecourse.LocateExcelNotFoundDescription, LanguageRecourse.LocateExcelNotFoundTitile, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End Try
        End Sub
    End Class
End Namespace
