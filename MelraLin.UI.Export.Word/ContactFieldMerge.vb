' Exports contacts through a Word field-merge template. Export first checks that Word is present,
' then asks for a .dotx template through the processor's Browse and for a target folder, and
' returns silently if either is cancelled. It then runs the processor's Export on a
' BackgroundWorker while a modal progress dialog is shown. Progress from the processor is relayed
' through the worker to update the dialog, and on completion the export shows the error or opens
' the target folder. The metadata properties supply the localized name, description, category and
' icon for this export.
Imports MelraLin.UI.Export.Interfaces
Imports DE = MelraLin.Domain.Entities
Imports MelraLin.UI.Export.Word.Processors
Imports MelraLin.UI.Export.Word.Processors.FieldMerge
Imports System.ComponentModel
Imports MelraLin.UI.Common
Imports MelraLin.UI.Export.Common
Imports MelraLin.UI.Components.Forms.Dialogs

Public Class FieldMergeContacts
    Implements IExportContacts

#Region "         Metadata"

    ''' <summary>
    ''' Besides naming the export, this is reused as the caption of the error message box in Export.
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

    Public ReadOnly Property Image As Image Implements Interfaces.IExport.Image
        Get
            Return My.Resources.BitmapRecourse.page_white_word_edit
        End Get
    End Property

#End Region
    Public Sub Export(ents As System.Collections.Generic.IEnumerable(Of Domain.Entities.Contact)) Implements Interfaces.IExportContacts.Export

        Dim support As New Processors.WordLocator
        ' When Word is not found, Export ends here without any message to the user.
        If support.IsPresent = True Then
            Dim exp As New FieldMerge.ContactFieldMergeProcessor
            Dim src As String = exp.Browse
            ' An empty or blank template path is treated as a cancelled dialog, so nothing further
            ' happens.
            If String.IsNullOrWhiteSpace(src) = False Then
                Dim target As String = FileOperations.GetFolderPath()
                If String.IsNullOrEmpty(target) = False Then
                    Dim bg As New BackgroundWorker
                    ' ReportProgress throws unless this is True, so it must be set before the
                    ' relay handler below can fire.
                    bg.WorkerReportsProgress = True
                    Dim pg As New FrmSimpleProgessBar
                    pg.Text = My.Resources.LanguageRecourse.ProgressFormContactsTitle
                    ' The paths are set before RunWorkerAsync because the processor reads them on
                    ' the worker thread.
                    exp.SourceFilePath = src
                    exp.TargetDirPath = target
                    ' When the processor raises ProgressChanged from within exp.Export on the
                    ' worker thread, passing it on through bg.ReportProgress makes the worker
                    ' raise its own ProgressChanged on the thread that called RunWorkerAsync, so
                    ' the dialog is only touched from the UI thread.
                    AddHandler exp.ProgressChanged, Sub(sender, e)
                                                        bg.ReportProgress(e.ProgressPercentage, e.UserState)
                                                    End Sub
                    AddHandler bg.DoWork, Sub(sender, e)
                                              ' Applies the caller's UI culture, passed in at
                                              ' RunWorkerAsync, so that resource strings looked up
                                              ' during the export use the same language as the
                                              ' interface.
                                              Threading.Thread.CurrentThread.CurrentUICulture = e.Argument
                                              ' An exception thrown here is caught by the
                                              ' BackgroundWorker and handed to RunWorkerCompleted
                                              ' as e.Error.
                                              exp.Export(ents)
                                          End Sub
                    AddHandler bg.RunWorkerCompleted, Sub(sender, e)
                                                          ' The processor's Export leaves Word running; this
                                                          ' ends it.
                                                          exp.Quit()
                                                          ' Closing the dialog ends the blocking ShowDialog
                                                          ' call below, which lets Export return.
                                                          pg.Close()
                                                          If e.Error IsNot Nothing Then
                                                              Windows.Forms.MessageBox.Show(e.Error.Message, Name, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                                                          Else
                                                              FileOperations.OpenDirectory(target)
                                                          End If
                                                      End Sub
                    AddHandler bg.ProgressChanged, Sub(sender, e)
                                                       pg.Progress = e.ProgressPercentage
                                                       pg.Description = e.UserState
                                                   End Sub
                    ' The worker is started only after every handler is attached so that no event
                    ' is missed. Completion is posted back to the UI thread and handled by the
                    ' dialog's modal loop, so pg.Close cannot run before ShowDialog.
                    bg.RunWorkerAsync(Globalization.CultureInfo.CurrentUICulture)
                    pg.ShowDialog()
                End If
            End If
        End If
    End Sub

End Class

' The other version of ContactFieldMergeProcessor, built on a WordFieldMerge base that no
' package serves; the one built is Processors/FieldMerge/ContactFieldMergeProcessor.vb.
#If WORDFIELDMERGE Then
Namespace Processors.FieldMerge
    ''' <summary>
    ''' This class will be used to Export Contacts by using field merge
    ''' to have a look how the nuget package will be used have a look at Word.Export project.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ContactFieldMergeProcessor
        Inherits WordFieldMerge

        Public Sub New()
            MyBase.New("MelraLin.UI.Export.Word.Processors.FieldMergeContactsTestConstants.dotx")
        End Sub

        ''' <summary>
        ''' This Sub will be used to Export Selected Contacts
        ''' </summary>
        ''' <param name="ents"></param>
        ''' <remarks></remarks>
        Public Overloads Sub Export(ByVal ents As IEnumerable(Of DE.Contact))

            ' ents.Count walks the sequence again on each call. For three contacts, progress is
            ' reported as 1 of 3 here and then 1, 2 and 3 of 3 inside the loop.
            CreateNewDocument()

            CommitProgress(Languages.ProgressFormattingDocument, 1, ents.Count)

            'sets all changes that are done now to be accepted
            WordEditor.WordApplication.ActiveDocument.TrackRevisions = False

            'loop for each contact
            Dim ctr As Integer = 0
            For Each cnt As DE.Contact In ents
                ctr += 1

                'update contact progress in status bar
                CommitProgress(Languages.ProgressTemplatePreparingExporeter, ctr, ents.Count)

            Next
            CommitProgress(Languages.ProgressLocatingBookmark, 0, 0)

            Quit()
        End Sub

        ''' <summary>
        ''' The filter is "label | *.dotx", so only Word templates are listed. The returned path is
        ''' the one ContactFieldMerge.Export checks for blank.
        ''' </summary>
        Public Function Browse() As String
            Return DialogOperations.OpenFileDialog(String.Format("{0} | *.dotx", My.Resources.LanguageRecourse.ExportCategory), My.Resources.LanguageRecourse.ExportFieldMergeTitle)
        End Function

    End Class
End Namespace
#End If
