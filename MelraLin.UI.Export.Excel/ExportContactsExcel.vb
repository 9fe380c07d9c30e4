' Exports Contact entities to an Excel file when ExcelLocator reports Excel as present; otherwise
' Export does nothing. The user picks fields and an output path, then ContactExcelCreator writes
' the file on a background worker while a modal progress form mirrors its reported percentage and
' status text. When the worker ends, the form closes and the chosen file is opened, or the error
' message is shown under this exporter's Name.
Imports MelraLin.UI.Export.Interfaces
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Export.Excel.Forms
Imports MelraLin.UI.Export.Excel.Processors.Excel
Imports MelraLin.UI.Export.Excel.Processors
Imports MelraLin.UI.Components.Forms.Dialogs
Imports System.ComponentModel
Imports MelraLin.UI.Export.Common
Public Class ExportContactsExcel
    Implements IExportContacts

    Public ReadOnly Property Name() As String Implements Interfaces.IExport.Name
        Get
            Return My.Resources.LanguageRecourse.ExcelExportTitle
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements Interfaces.IExport.Description
        Get
            Return My.Resources.LanguageRecourse.ExcelExportDescription
        End Get
    End Property

    Public ReadOnly Property Category() As String Implements Interfaces.IExport.Category
        Get
            Return My.Resources.LanguageRecourse.ExportCategory
        End Get
    End Property

    Public ReadOnly Property Image() As System.Drawing.Image Implements Interfaces.IExport.Image
        Get
            Return My.Resources.BitmapRecourse.page_white_excel
        End Get
    End Property

    Public Sub Export(ByVal ents As System.Collections.Generic.IEnumerable(Of Domain.Entities.Contact)) Implements Interfaces.IExportContacts.Export
        Dim excelCheck As New ExcelLocator
        ' All dialogs are created inside this check, so a missing Excel leaves nothing to dispose.
        If excelCheck.IsPresent Then
            Dim frmFields As New FrmFieldsContact
            If frmFields.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim proc As New ContactExcelCreator
                Dim path = proc.BrowsePath
                ' A null or whitespace path ends the export; frmFields is still disposed below.
                If Not String.IsNullOrWhiteSpace(path) Then

                    Dim bgw As New BackgroundWorker
                    ' Must be enabled before the relay below calls ReportProgress, or that call
                    ' throws.
                    bgw.WorkerReportsProgress = True
                    Dim frmProgress As New FrmSimpleProgessBar

                    frmProgress.Text = My.Resources.LanguageRecourse.ProgressFormContactsTitle
                    proc.Path = path
                    proc.Fields = frmFields.GetSelectedFields
                    ' Bridges the creator's progress, raised on the worker thread, onto the UI
                    ' thread through the worker's own ProgressChanged event.
                    AddHandler proc.ProgressChanged, Sub(sender, e) bgw.ReportProgress(e.ProgressPercentage, e.UserState)
                    AddHandler bgw.DoWork, Sub(sender, e)
                                               System.Threading.Thread.CurrentThread.CurrentUICulture = CType(e.Argument, Globalization.CultureInfo)
                                               ' Runs on the worker thread with the caller's UI
                                               ' culture already applied; anything it throws
                                               ' surfaces as e.Error in the completion handler.
                                               proc.Export(ents)
                                           End Sub
                    AddHandler bgw.RunWorkerCompleted, Sub(sender, e)
                                                           ' Closing here is what lets the blocking ShowDialog
                                                           ' below return.
                                                           frmProgress.Close()
                                                           If e.Error IsNot Nothing Then
                                                               Windows.Forms.MessageBox.Show(e.Error.Message, Name, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                                                           Else
                                                               FileOperations.OpenFile(path)
                                                           End If
                                                       End Sub
                    AddHandler bgw.ProgressChanged, Sub(sender, e)
                                                        frmProgress.Progress = e.ProgressPercentage
                                                        frmProgress.Description = CStr(e.UserState)
                                                    End Sub


                    ' The worker starts first; its completion handler is posted to the UI thread
                    ' and runs within the dialog's message loop, so the form is open before it is
                    ' closed.
                    bgw.RunWorkerAsync(Globalization.CultureInfo.CurrentUICulture)
                    frmProgress.ShowDialog()
                    frmProgress.Dispose()

                End If
            End If
            frmFields.Dispose()


        End If
    End Sub
End Class
