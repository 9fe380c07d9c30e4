Option Strict On

Imports MelraLin.UI.Printing.Labels.Forms
Imports MelraLin.Printing.Labels
Imports MelraLin.Printing.Labels.Sheets
Imports MelraLin.UI.Components.ItemBrowser
Imports MelraLin.UI.Components.Converters.Base64
Imports System.Xml
Imports MelraLin.UI.Printing.Labels.LabelPrinters

Namespace IO

    ''' <summary>
    ''' Saves and loads label templates as XML: a MelraLinLabelText root with a version attribute
    ''' and three Base64 child elements (Font, Text, LabelObject). The element names written here
    ''' must match the XPath paths the loader reads.
    ''' </summary>
    Public Class FileOperations
        ''' <summary>
        ''' Written as the root's version attribute on save. On load, any file with a different
        ''' value is rejected, so changing the file layout means raising this number, and files
        ''' saved under the old number then stop loading.
        ''' </summary>
        Private Const LabelTextFormatVersion As Integer = 1

        ''' <summary>
        ''' Save a label template.
        ''' </summary>
        ''' <param name="template">Teh label template to be saved</param>
        ''' <remarks>
        ''' The label template will be saved as XML than serialized to Base64
        ''' </remarks>
        Public Shared Sub SaveLabelSheetTemplate(ByVal template As LabelTemplate)
            Dim saveDialog As New SaveFileDialog

            ' AddExtension appends .lbl when the user types a name without an extension, and
            ' OverwritePrompt asks before replacing an existing file.
            saveDialog.AddExtension = True
            saveDialog.CheckPathExists = True
            saveDialog.OverwritePrompt = True
            saveDialog.Filter = String.Format("Adressen Programma Pro - {0} (LBL)|*.lbl", My.Resources.LanguageRecourse.OpenLabelFileString)

            ' Nothing is written unless the dialog returns OK.
            If saveDialog.ShowDialog() = DialogResult.OK Then
                Dim settings As New XmlWriterSettings()
                settings.Indent = True
                settings.NewLineOnAttributes = False

                ' The file is created or overwritten. Using disposes the writer and closes the
                ' file even if a write fails; write exceptions are not caught here and reach the
                ' caller.
                Using writer = XmlWriter.Create(saveDialog.FileName, settings)
                    writer.WriteStartDocument()
                    writer.WriteStartElement("MelraLinLabelText")
                    writer.WriteStartAttribute("version")
                    writer.WriteValue(LabelTextFormatVersion)
                    writer.WriteEndAttribute()
                    writer.WriteComment("DO NOT MODIFY THESE VALUES, IF CHANGED THE WILL BECOME UNREADABLE")

                    ' Font and LabelSheet are serialized with ObjectConverter and the text with
                    ' StringConverter; the loader must use the same converter for each and cast
                    ' back to the same types.
                    writer.WriteElementString("Font", ObjectConverter.ToBase64String(template.Font))
                    writer.WriteElementString("Text", StringConverter.ToBase64String(template.LabelText))
                    writer.WriteElementString("LabelObject", ObjectConverter.ToBase64String(template.LabelSheet))

                    writer.WriteEndElement()
                    writer.WriteEndDocument()
                    writer.Flush()
                End Using
            End If
        End Sub

        ''' <summary>
        ''' Load a labeltemplate from a file
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function LoadLabelSheetTemplate() As LabelTemplate
            Dim openDialog As New OpenFileDialog
            openDialog.Title = My.Resources.LanguageRecourse.OpenLabelFileTitle
            openDialog.Multiselect = False
            openDialog.FileName = String.Empty

            openDialog.Filter = String.Format("Adressen Programma Pro - {0} (LBL)|*.lbl", My.Resources.LanguageRecourse.OpenLabelFileString)

            ' A cancelled dialog or an empty file name returns Nothing, so callers must handle
            ' Nothing.
            If openDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return Nothing
            If openDialog.FileName = Nothing Then Return Nothing

            Return LoadLabelSheetTemplate(openDialog.FileName)
        End Function

        ''' <summary>
        ''' Load a labeltemplate from a file
        ''' </summary>
        ''' <param name="path">The complete path to the label template to be loaded</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function LoadLabelSheetTemplate(ByVal path As String) As LabelTemplate
            ' Created before parsing so that Font and LabelText survive when only the label sheet
            ' fails to load.
            Dim template As New LabelTemplate

            Try
                Dim xmlDoc As New XmlDocument()
                ' Clearing XmlResolver stops the document from resolving external references while
                ' it loads.
                xmlDoc.XmlResolver = Nothing
                xmlDoc.Load(path)

                ' A missing root or version attribute gives Nothing from SelectSingleNode, and a
                ' non-numeric version makes CInt throw; both end in the outer Catch. A readable
                ' but different version shows FileNotSupported and returns Nothing.
                If CInt(xmlDoc.SelectSingleNode("/MelraLinLabelText").Attributes("version").InnerText) <> LabelTextFormatVersion Then
                    MessageBox.Show(My.Resources.LanguageRecourse.FileNotSupported, My.Resources.LanguageRecourse.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return Nothing
                End If

                template.Font = CType(ObjectConverter.FromBase64String(xmlDoc.SelectSingleNode("/MelraLinLabelText/Font").InnerText), System.Drawing.Font)
                template.LabelText = StringConverter.FromBase64String(xmlDoc.SelectSingleNode("/MelraLinLabelText/Text").InnerText)

                ' If the sheet cannot be restored, a message is shown but the template is still
                ' returned, with Font and LabelText set and LabelSheet left as the new
                ' LabelTemplate had it.
                Try
                    template.LabelSheet = CType(ObjectConverter.FromBase64String(xmlDoc.SelectSingleNode("/MelraLinLabelText/LabelObject").InnerText), Sheets.LabelSheet)
                Catch ex As Exception
                    MessageBox.Show(My.Resources.LanguageRecourse.UnableRetrieveLabelObject, My.Resources.LanguageRecourse.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Catch ex As Exception
                ' Any other failure shows the exception text and makes the method return Nothing.
                MessageBox.Show(My.Resources.LanguageRecourse.UnableToOpenFile & vbNewLine & vbNewLine & ex.Message, My.Resources.LanguageRecourse.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                template = Nothing
            End Try

            Return template
        End Function

    End Class
End Namespace
