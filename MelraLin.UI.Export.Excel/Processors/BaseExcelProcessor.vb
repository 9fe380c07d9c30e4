' Wraps one Excel interop Application and one workbook for subclasses. The Application is created
' with each instance, Open or a subclass fills oExcelBook, SaveAs writes it, and Quit closes Excel
' and drops both references. SaveAs needs oExcelBook to be set first. After Quit, oExcel is
' Nothing, so the instance cannot be used again. Progress reaches listeners through
' ProgressChanged, raised by OnProgressChanged.
Imports System.ComponentModel
Imports MelraLin.UI.Components.Windows

Namespace Processors
    Public MustInherit Class BaseExcelProcessor
        Public Event ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)

        ''' <summary>
        ''' Created together with the instance, so each processor starts its own Excel application
        ''' before any method is called.
        ''' </summary>
        Protected oExcel As New Microsoft.Office.Interop.Excel.Application
        Protected oExcelBook As Microsoft.Office.Interop.Excel.Workbook
        ''' <summary>
        ''' Passed wherever an optional COM parameter is skipped, so Excel applies its default for
        ''' it.
        ''' </summary>
        Protected oMissing As Object = Reflection.Missing.Value
        Protected oTrue As Object = True
        Protected oFalse As Object = False
        Public Property ActivateDocuments As Boolean = False

        Protected Sub OnProgressChanged(ByVal e As ProgressChangedEventArgs)
            RaiseEvent ProgressChanged(Me, e)
        End Sub

        Public Function BrowsePath() As String
            Dim sd As New SaveFileDialog
            sd.AddExtension = True
            sd.CheckPathExists = True
            sd.Filter = "*.XLSX|*.XLSX"
            sd.ShowDialog()
            Return sd.FileName.Trim
        End Function

        Public Sub Open(ByVal strFileName As String)
            Dim oFileName As String = strFileName
            Dim oReadOnly As Object = False
            Dim oConverter As Object = True
            ' Positional arguments follow Workbooks.Open: the third is ReadOnly (False, so the
            ' file opens editable) and the twelfth is Converter (True).
            oExcelBook = oExcel.Workbooks.Open(oFileName, oMissing, oReadOnly, oMissing, oMissing, oMissing,
                                               oMissing, oMissing, oMissing, oMissing, oMissing, oConverter,
                                               oMissing, oMissing, oMissing)
            oExcelBook.Activate()
        End Sub

        Public Sub SaveAs(ByVal strFileName As String)
            Dim oFileName As Object = strFileName
            ' Only the file name and the xlNoChange access mode are given; format and the other
            ' options keep Excel's defaults.
            oExcelBook.SaveAs(oFileName, oMissing, oMissing, oMissing, oMissing, oMissing, Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, oMissing, oMissing, oMissing, oMissing, oMissing)
        End Sub

        Public Sub Quit()
            oExcel.Application.Quit()
            oExcelBook = Nothing
            oExcel = Nothing
            ' Collecting twice around WaitForPendingFinalizers lets the COM wrappers be finalized,
            ' so Excel's references are released and the process can end.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
        End Sub
    End Class
End Namespace
