Imports MelraLin.UI.Export.Interfaces
Imports MelraLin.UI.Export.Word.Processors.FieldMerge
Imports System.ComponentModel
Imports MelraLin.UI.Export.Common
Imports MelraLin.UI.Components.Forms.Dialogs

''' <summary>
''' Company export by field merge, as FieldMergeContacts does it for contacts: it checks for Word,
''' asks for a template and an output folder, then merges each company on a background worker
''' behind a modal progress form.
''' </summary>
Public Class FieldMergeCompanies
    Implements IExportCompanies

    ''' <summary>
    ''' The title and description come from the field-merge resources, not from those of the Word
    ''' document exporters.
    ''' </summary>
    Public ReadOnly Property Name As String Implements Interfaces.IExport.Name
        Get
            Return My.Resources.LanguageRecourse.ExportFieldMergeTitle
        End Get
    End Property

    Public ReadOnly Property Description As String Implements Interfaces.IExport.Description
        Get
            Return My.Resources.LanguageRecourse.ExportFieldMergeDescription
        End Get
    End Property

    Public ReadOnly Property Category As String Implements Interfaces.IExport.Category
        Get
            Return My.Resources.LanguageRecourse.ExportCategory
        End Get
    End Property

    ''' <summary>
    ''' This image differs from the Word document exporters' image, so the two entries can be told
    ''' apart.
    ''' </summary>
    Public ReadOnly Property Image As Image Implements Interfaces.IExport.Image
        Get
            Return My.Resources.BitmapRecourse.page_white_word_edit
        End Get
    End Property

    ''' <summary>
    ''' If Word is not found, the template is declined or no folder is picked, the method returns
    ''' with no message and no output.
    ''' </summary>
    Public Sub Export(ents As System.Collections.Generic.IEnumerable(Of Domain.Entities.Company)) Implements Interfaces.IExportCompanies.Export
        Dim support As New Processors.WordLocator
        If support.IsPresent Then
            Dim exp As New CompanyFieldMergeProcessor
            ' Browse asks for the template. A null, empty or whitespace result ends the export.
            Dim src As String = exp.Browse
            If Not String.IsNullOrWhiteSpace(src) Then
                Dim target As String = FileOperations.GetFolderPath()
                ' A null or empty folder path counts as declined.
                If Not String.IsNullOrEmpty(target) Then
                    Dim bg As New BackgroundWorker
                    ' This must be set, or the ReportProgress call in the processor's handler
                    ' throws InvalidOperationException.
                    bg.WorkerReportsProgress = True
                    Dim pg As New FrmSimpleProgessBar
                    pg.Text = My.Resources.LanguageRecourse.ProgressFormCompanyTitle
                    ' Both paths are set before the worker starts, because Export reads them on
                    ' the worker thread.
                    exp.SourceFilePath = src
                    exp.TargetDirPath = target
                    ' Progress raised on the worker thread reaches pg through ReportProgress.
                    AddHandler exp.ProgressChanged, Sub(sender, e) bg.ReportProgress(e.ProgressPercentage, e.UserState)
                    AddHandler bg.DoWork, Sub(sender, e)
                                              ' e.Argument carries the UI thread's culture from
                                              ' RunWorkerAsync, so resource text built here uses
                                              ' the same language.
                                              Threading.Thread.CurrentThread.CurrentUICulture = e.Argument
                                              ' There is no options dialog; the processor gets
                                              ' only the entities. An exception here arrives as
                                              ' e.Error in the completed handler.
                                              exp.Export(ents)
                                          End Sub
                    AddHandler bg.RunWorkerCompleted, Sub(sender, e)
                                                          ' The processor's Export leaves Word running; this ends it.
                                                          exp.Quit()
                                                          ' The form is closed only after Quit, so it stays up
                                                          ' until Word has been told to end. Closing it
                                                          ' releases the ShowDialog below.
                                                          pg.Close()
                                                          If e.Error IsNot Nothing Then
                                                              Windows.Forms.MessageBox.Show(e.Error.Message, Name, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                                                          Else
                                                              ' The folder opens only when the merge ended without
                                                              ' an exception.
                                                              FileOperations.OpenDirectory(target)
                                                          End If
                                                      End Sub
                    AddHandler bg.ProgressChanged, Sub(sender, e)
                                                       pg.Progress = e.ProgressPercentage
                                                       pg.Description = e.UserState
                                                   End Sub
                    ' Completion is posted to the UI thread's message loop, so it is handled
                    ' inside the dialog's loop even if the worker finishes at once.
                    bg.RunWorkerAsync(Globalization.CultureInfo.CurrentUICulture)
                    pg.ShowDialog()
                End If
            End If
        End If
    End Sub

End Class
