Imports MelraLin.UI.Export.Interfaces
Imports MelraLin.UI.Export.PlainText.Forms
Imports MelraLin.UI.Components.Forms.Dialogs
Imports System.ComponentModel
Imports MelraLin.UI.Export.Common
''' <summary>
''' Exports contacts to one text file each. The steps run in order: options, then target folder.
''' Declining either returns without writing anything.
''' </summary>
Public Class ExportContactsPlainText
    Implements IExportContacts

    ''' <summary>
    ''' This is the same title resource as the company plain-text exporter's, so both show one name.
    ''' </summary>
    Public ReadOnly Property Name() As String Implements Interfaces.IExport.Name
        Get
            Return My.Resources.LanguageRecourse.PlainTextExportTitle
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements Interfaces.IExport.Description
        Get
            Return My.Resources.LanguageRecourse.PlainTextExportDescription
        End Get
    End Property

    ''' <summary>
    ''' This category is shared with the other exporters, which return the same resource.
    ''' </summary>
    Public ReadOnly Property Category() As String Implements Interfaces.IExport.Category
        Get
            Return My.Resources.LanguageRecourse.ExportCategory
        End Get
    End Property

    ''' <summary>
    ''' None: the browser shows its default item image.
    ''' </summary>
    Public ReadOnly Property Image() As System.Drawing.Image Implements Interfaces.IExport.Image
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Nothing is written unless the contact options are confirmed and a folder is picked. ents is
    ''' enumerated only on the worker thread.
    ''' </summary>
    Public Sub Export(ByVal ents As System.Collections.Generic.IEnumerable(Of Domain.Entities.Contact)) Implements Interfaces.IExportContacts.Export
        Dim frmOptions As New FrmContactExport
        If frmOptions.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' A null or empty path means the folder choice was declined, and the method returns
            ' with nothing created.
            Dim target As String = FileOperations.GetFolderPath()
            If Not String.IsNullOrEmpty(target) Then
                Dim proc As New PlainTextGenerator With {.Path = target}
                Dim bgw As New BackgroundWorker
                ' ReportProgress throws InvalidOperationException unless this is set before the
                ' worker runs.
                bgw.WorkerReportsProgress = True
                Dim frmProgress As New FrmSimpleProgessBar
                frmProgress.Text = My.Resources.LanguageRecourse.ProgressFormContactsTitle
                ' Progress raised on the worker thread reaches the form through ReportProgress.
                AddHandler proc.ProgressChanged, Sub(sender, e) bgw.ReportProgress(e.ProgressPercentage, e.UserState)
                AddHandler bgw.DoWork, Sub(sender, e)
                                           ' The culture passed to RunWorkerAsync is applied here,
                                           ' so resource text built on the worker matches the UI
                                           ' language.
                                           System.Threading.Thread.CurrentThread.CurrentUICulture = CType(e.Argument, Globalization.CultureInfo)
                                           ' The options are read from the closed dialog. Any
                                           ' exception ends up in e.Error of the completed
                                           ' handler.
                                           proc.Export(ents, frmOptions.SelectedOptions)
                                       End Sub
                AddHandler bgw.RunWorkerCompleted, Sub(sender, e)
                                                       ' This runs on the UI thread, and closing the form
                                                       ' releases the blocking ShowDialog below.
                                                       frmProgress.Close()
                                                       If e.Error IsNot Nothing Then
                                                           Windows.Forms.MessageBox.Show(e.Error.Message, Name, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                                                       Else
                                                           ' The output folder is shown only when the export
                                                           ' finished without an exception.
                                                           FileOperations.OpenDirectory(target)
                                                       End If
                                                   End Sub
                AddHandler bgw.ProgressChanged, Sub(sender, e)
                                                    frmProgress.Progress = e.ProgressPercentage
                                                    ' The description shows the text each generator step
                                                    ' reported.
                                                    frmProgress.Description = CStr(e.UserState)
                                                End Sub
                ' Because completion is posted to the UI message loop, it is handled inside
                ' ShowDialog, even when the worker ends before the dialog appears.
                bgw.RunWorkerAsync(Globalization.CultureInfo.CurrentUICulture)
                ' Blocks until the completed handler closes the form.
                frmProgress.ShowDialog()
            End If
        End If
    End Sub

End Class
