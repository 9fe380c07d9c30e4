Imports MelraLin.UI.Export.Interfaces
Imports MelraLin.UI.Export.Word.Forms
Imports MelraLin.UI.Export.Word.Processors.Creator
Imports System.ComponentModel
Imports MelraLin.UI.Export.Common
Imports MelraLin.UI.Components.Forms.Dialogs

''' <summary>
''' Exports contacts to one Word document each. It checks for Word, asks for the options and an
''' output folder, then runs the creator on a background worker behind a modal progress form.
''' </summary>
Public Class ExportContactsWord
    Implements IExportContacts

    ''' <summary>
    ''' Shared with the company Word exporter through the same title and description resources.
    ''' </summary>
    Public ReadOnly Property Name As String Implements Interfaces.IExport.Name
        Get
            Return My.Resources.LanguageRecourse.ExportWordTitle
        End Get
    End Property

    Public ReadOnly Property Description As String Implements Interfaces.IExport.Description
        Get
            Return My.Resources.LanguageRecourse.ExportWordDescription
        End Get
    End Property

    Public ReadOnly Property Category As String Implements Interfaces.IExport.Category
        Get
            Return My.Resources.LanguageRecourse.ExportCategory
        End Get
    End Property

    ''' <summary>
    ''' This is the same image as the company Word exporter's.
    ''' </summary>
    Public ReadOnly Property Image As Image Implements Interfaces.IExport.Image
        Get
            Return My.Resources.BitmapRecourse.page_white_word
        End Get
    End Property

    ''' <summary>
    ''' Word must be present, the contact options confirmed and a folder picked. Otherwise the
    ''' method returns with nothing written and no message.
    ''' </summary>
    Public Sub Export(ents As System.Collections.Generic.IEnumerable(Of Domain.Entities.Contact)) Implements Interfaces.IExportContacts.Export
        Dim support As New Processors.WordLocator
        If support.IsPresent Then
            Dim frmOptions As New FrmContactExport
            ' Any result other than OK, including closing the dialog, ends the export.
            If frmOptions.ShowDialog() = DialogResult.OK Then
                Dim target As String = FileOperations.GetFolderPath()
                If Not String.IsNullOrEmpty(target) Then
                    ' TargetFolder is set here, before the creator uses it on the worker thread.
                    Dim exp As New ContactDocumentCreator With {.TargetFolder = target}
                    Dim bg As New BackgroundWorker
                    ' Without this, ReportProgress in the creator's handler throws
                    ' InvalidOperationException.
                    bg.WorkerReportsProgress = True
                    Dim pg As New FrmSimpleProgessBar
                    pg.Text = My.Resources.LanguageRecourse.ProgressFormContactsTitle
                    ' Progress raised on the worker thread reaches pg through ReportProgress.
                    AddHandler exp.ProgressChanged, Sub(sender, e) bg.ReportProgress(e.ProgressPercentage, e.UserState)
                    AddHandler bg.DoWork, Sub(sender, e)
                                              ' Applies the UI culture passed as the
                                              ' RunWorkerAsync argument, so text built on the
                                              ' worker uses the same language.
                                              Threading.Thread.CurrentThread.CurrentUICulture = e.Argument
                                              ' SelectedOptions comes from the already closed
                                              ' dialog. Exceptions land in e.Error, not in the
                                              ' caller.
                                              exp.Export(ents, frmOptions.SelectedOptions)
                                          End Sub
                    AddHandler bg.RunWorkerCompleted, Sub(sender, e)
                                                          ' The creator leaves Word running; this ends it.
                                                          exp.Quit()
                                                          ' This runs on the UI thread after Quit, and closing
                                                          ' the form releases ShowDialog.
                                                          pg.Close()
                                                          If e.Error IsNot Nothing Then
                                                              Windows.Forms.MessageBox.Show(e.Error.Message, Name, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                                                          Else
                                                              ' The output folder is shown only after a run
                                                              ' without an exception.
                                                              FileOperations.OpenDirectory(target)
                                                          End If
                                                      End Sub
                    AddHandler bg.ProgressChanged, Sub(sender, e)
                                                       pg.Progress = e.ProgressPercentage
                                                       ' The description shows the text the creator
                                                       ' reported with each step.
                                                       pg.Description = e.UserState
                                                   End Sub
                    ' Completion is posted to the UI thread's message loop, so the dialog's loop
                    ' handles it even if the worker finishes at once.
                    bg.RunWorkerAsync(Globalization.CultureInfo.CurrentUICulture)
                    pg.ShowDialog()
                End If
            End If
        End If
    End Sub

End Class
