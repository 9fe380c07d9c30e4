Imports MelraLin.UI.Export.Word.Processors.Creator.Options
Imports MelraLin.Domain.Entities

Namespace Processors.Creator

''' <summary>
''' Writes one Word document per company into TargetFolder, raising ProgressChanged before each one.
''' </summary>
Public Class CompanyDocumentCreator
    Inherits DocumentCreator

#Region "Events"

    Public Event ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)

#End Region

#Region "Public Methods"

    Public Sub Export(ByVal ents As IEnumerable(Of Company), ByVal o As CompanyOptions)
        ' Step per company in percent, e.g. 3 companies give 33.33 and report 0, 33, 67. With no
        ' companies the loop never runs.
        Dim p As Double = 100 / ents.Count
        Dim cursor As Int32
        For Each ent In ents

            'call the progress changed event
            Dim Procent As Integer = CInt((p * cursor))
            ' Cap keeps the reported value at most 100.
            If Procent > 100 Then Procent = 100
            RaiseEvent ProgressChanged(Me, New System.ComponentModel.ProgressChangedEventArgs(Procent, String.Format("{0} ({1} / {2})", ent.ToString, cursor, ents.Count)))

            ' Visibility is applied before each new document is added.
            oWord.Visible = ActivateDocuments
            oWordDoc = oWord.Documents.Add(oMissing, oMissing, oMissing, oMissing)

            '''''''''''''''
            'Write Company'
            '''''''''''''''
            Dim wcc As New CompanyToWordConvertor
            wcc.InsertPage(oWordDoc, ent, Nothing)

            '''''''''''''''''''''''
            '----All Emails way'--'
            '''''''''''''''''''''''
            If o.IncludeAllEmails Then
                ' The e-mail list starts on its own page after the company data.
                InsertPageBreak(oWordDoc)

                'insert an header
                Dim WP As New WordParagraph(oWordDoc, My.Resources.LanguageRecourse.DocumentCreatorAllEmails, 14, True)
                WP.AddParagraphAtEnd()

                Dim etw As New EmailToWordConvertor
                For Each c In ent.Emails
                    ' Each e-mail gets its own table, followed by a blank line. With no e-mails
                    ' only the heading remains.
                    etw.InsertPage(oWordDoc, c, Nothing)
                    InsertBlankLine(oWordDoc)
                Next
            End If

            'add header and footer
            If o.IncludeHeaderAndFooter Then
                ' Header and footer are added last so they cover every section the body created.
                AddHeader(oWordDoc, ent.ToString)
                AddFooter(oWordDoc)
            End If

            'save the document
            Try
                ' The file is named after the company text, the same text used in the header. A
                ' failed save ends the export, naming the company; the caller shows it.
                SaveAs(IO.Path.Combine(Me.TargetFolder, ent.ToString))
            Catch ex As Exception
                Throw New IO.IOException(String.Format("{0}: {1}", ent.ToString, ex.Message), ex)
            End Try

            'close the document
            oWordDoc.Close(oFalse, oMissing, oMissing)

            'increment the cursor
            cursor += 1
        Next
    End Sub

#End Region

End Class

End Namespace
