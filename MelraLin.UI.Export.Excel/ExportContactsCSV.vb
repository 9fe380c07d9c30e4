' Exports Contact entities to a delimited text file. Export runs three modal steps, field
' selection, CSV delimiter options and a path choice, and stops quietly if any is cancelled or the
' path is blank. A ContactCSVCreator then writes the file on a BackgroundWorker while a modal
' progress bar shows the percentage and status text it reports. On completion the bar closes and
' either the error message is shown or the new file is opened.
Imports MelraLin.UI.Export.Interfaces
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Export.Excel.Forms
Imports MelraLin.UI.Export.Excel.Processors.CSV
Imports MelraLin.UI.Components.Forms.Dialogs
Imports System.ComponentModel
Imports MelraLin.UI.Export.Common
Public Class ExportContactsCSV
    Implements IExportContacts

    Public ReadOnly Property Name() As String Implements Interfaces.IExport.Name
        Get
            Return My.Resources.LanguageRecourse.CSVExportTitle
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements Interfaces.IExport.Description
        Get
            Return My.Resources.LanguageRecourse.CSVExportDescription
        End Get
    End Property

    Public ReadOnly Property Category() As String Implements Interfaces.IExport.Category
        Get
            Return My.Resources.LanguageRecourse.ExportCategory
        End Get
    End Property

    Public ReadOnly Property Image() As System.Drawing.Image Implements Interfaces.IExport.Image
        Get
            Return My.Resources.BitmapRecourse.page_white_office
        End Get
    End Property

    Public Sub Export(ByVal ents As System.Collections.Generic.IEnumerable(Of Domain.Entities.Contact)) Implements Interfaces.IExportContacts.Export

        Dim frmFields As New FrmFieldsContact
        ' Every later step sits inside this OK check, so frmFields is disposed at the end whatever
        ' the outcome.
        If frmFields.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim options As New Forms.FrmCSVOptions
            If options.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim proc As New ContactCSVCreator
                Dim path = proc.BrowsePath
                If Not String.IsNullOrWhiteSpace(path) Then

                    Dim bgw As New BackgroundWorker
                    bgw.WorkerReportsProgress = True
                    Dim frmProgress As New FrmSimpleProgessBar

                    frmProgress.Text = My.Resources.LanguageRecourse.ProgressFormContactsTitle
                    ' Delimiter, Path and Fields are all set before the worker starts, so proc is
                    ' fully configured by the time Export runs on the worker thread.
                    proc.Delimiter = options.Delimiter
                    proc.Path = path
                    proc.Fields = frmFields.GetSelectedFields
                    ' Relays the creator's worker-thread progress into the BackgroundWorker, whose
                    ' ProgressChanged handler then runs on the UI thread.
                    AddHandler proc.ProgressChanged, Sub(sender, e) bgw.ReportProgress(e.ProgressPercentage, e.UserState)
                    AddHandler bgw.DoWork, Sub(sender, e)
                                               ' Without this the worker thread would not
                                               ' necessarily use the UI language that was passed to
                                               ' RunWorkerAsync.
                                               System.Threading.Thread.CurrentThread.CurrentUICulture = CType(e.Argument, Globalization.CultureInfo)
                                               proc.Export(ents)
                                           End Sub
                    AddHandler bgw.RunWorkerCompleted, Sub(sender, e)
                                                           frmProgress.Close()
                                                           If e.Error IsNot Nothing Then
                                                               ' The message box is captioned with this exporter's
                                                               ' Name.
                                                               Windows.Forms.MessageBox.Show(e.Error.Message, Name, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                                                           Else
                                                               ' Reached only when the export finished without an
                                                               ' exception; the path is the one chosen earlier.
                                                               FileOperations.OpenFile(path)
                                                           End If
                                                       End Sub
                    AddHandler bgw.ProgressChanged, Sub(sender, e)
                                                        frmProgress.Progress = e.ProgressPercentage
                                                        ' UserState carries the status text the creator
                                                        ' passed along with its progress.
                                                        frmProgress.Description = CStr(e.UserState)
                                                    End Sub


                    ' The UI culture is captured here on the UI thread and handed to DoWork as
                    ' e.Argument.
                    bgw.RunWorkerAsync(Globalization.CultureInfo.CurrentUICulture)
                    frmProgress.ShowDialog()
                    frmProgress.Dispose()
                End If
            End If
            ' Disposed on every path that reached the options dialog, whether or not an export
            ' ran.
            options.Dispose()
        End If
        frmFields.Dispose()
    End Sub

 
End Class
