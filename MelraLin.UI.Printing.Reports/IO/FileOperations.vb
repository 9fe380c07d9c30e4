' Saves and loads report layouts as XML files: the title, the landscape flag, and for each column
' its field id and width. Each operation shows a file dialog first. SaveReport chooses the .ar1 or
' .ar2 filter from the runtime type of the columns. The parameterless LoadReport chooses the
' filter from T and passes the chosen path to LoadReport(path). That method checks
' ReportFormatVersion, reads the settings, and rebuilds each column through CreateColumn. Load
' failures are shown in a message box and return Nothing.
Imports System.Windows.Forms
Imports System.Xml
Imports MelraLin.UI.Printing.Reports.Entities
Imports MelraLin.UI.Printing.Reports.My.Resources

Namespace IO
    Public Class FileOperations

        ''' <summary>
        ''' Written into every saved file and compared on load. A file with any other version is
        ''' refused, so changing this makes existing files unreadable.
        ''' </summary>
        Const ReportFormatVersion = 1

        Public Shared Sub SaveReport(ByVal clns As IEnumerable(Of Column), ByVal title As String, ByVal landscape As Boolean)
            ' Get file
            Dim sfd As New SaveFileDialog

            With sfd
                .AddExtension = True
                .CheckPathExists = True
                .OverwritePrompt = True

                ' This tests the runtime object, not the declared parameter type. A List(Of
                ' ContactColumn) passes, but a List(Of Column) holding contact columns falls
                ' through to NotSupportedException.
                If TypeOf clns Is IEnumerable(Of ContactColumn) Then
                    .Filter = String.Format("Adressen Programma Pro - {0} (AR1)|*.ar1", LanguageRecourse.OpenReportContactString)
                ElseIf TypeOf clns Is IEnumerable(Of CompanyColumn) Then
                    .Filter = String.Format("Adressen Programma Pro - {0} (AR2)|*.ar2", LanguageRecourse.OpenReportCompanyString)
                Else
                    ' This is thrown before any dialog is shown, so nothing is written.
                    Throw New NotSupportedException
                End If
            End With

            ' If the dialog is cancelled, no file is created or changed.
            If sfd.ShowDialog = DialogResult.OK Then
                Dim xmlWriterSettings As New XmlWriterSettings
                With xmlWriterSettings
                    .Indent = True
                    .NewLineOnAttributes = False
                End With

                Using writer As XmlWriter = XmlWriter.Create(sfd.FileName, xmlWriterSettings)

                    With writer

                        .WriteStartDocument()

                        .WriteStartElement("MelraLinReport")
                        .WriteStartAttribute("version")
                        .WriteValue(ReportFormatVersion)
                        .WriteEndAttribute()

                        .WriteComment("DO NOT MODIFY THESE VALUES, IF CHANGED THEY WILL BECOME UNREADABLE")
                        .WriteElementString("Title", title)
                        ' In VB, CInt(True) is -1 and CInt(False) is 0, so a landscape report
                        ' stores -1. LoadReport turns -1 back into True through CInt and then
                        ' CBool.
                        .WriteElementString("Landscape", CInt(landscape))
                        .WriteStartElement("Columns")
                        For Each clm As Column In clns
                            ' The column name is written only as an XML comment. LoadReport reads
                            ' just the fieldId and width attributes.
                            .WriteComment("Field: " + clm.Name)
                            .WriteStartElement("Column")
                            .WriteStartAttribute("fieldId")
                            .WriteValue(clm.FieldId)
                            .WriteEndAttribute()
                            .WriteStartAttribute("width")
                            .WriteValue(clm.Width)
                            .WriteEndAttribute()
                            .WriteEndElement()
                        Next
                        ' The first call closes Columns and the second closes the MelraLinReport
                        ' root, matching the two start elements above.
                        .WriteEndElement()
                        .WriteEndElement()

                        .WriteEndDocument()
                        .Flush()

                    End With

                End Using

            End If

        End Sub

        Public Shared Function LoadReport(Of T As Column)() As ImportedColumns(Of T)
            ' Get file
            Dim ofd As New OpenFileDialog

            With ofd
                .Title = LanguageRecourse.OpenReportFileTitle
                .Multiselect = False
                .FileName = String.Empty

                ' An unsupported T throws here, before the dialog opens.
                If GetType(T).Equals(GetType(ContactColumn)) Then
                    .Filter = String.Format("Adressen Programma Pro - {0} (AR1)|*.ar1", LanguageRecourse.OpenReportContactString)
                ElseIf GetType(T).Equals(GetType(CompanyColumn)) Then
                    .Filter = String.Format("Adressen Programma Pro - {0} (AR2)|*.ar2", LanguageRecourse.OpenReportCompanyString)
                Else
                    Throw New NotSupportedException
                End If

            End With

            If ofd.ShowDialog = DialogResult.OK Then

                ' If OK comes back without a file name, the result is Nothing, the same as a
                ' cancel.
                If ofd.FileName = Nothing Then
                    Return Nothing
                Else
                    Return LoadReport(Of T)(ofd.FileName)
                End If

            Else
                Return Nothing
            End If

        End Function

        Public Shared Function LoadReport(Of T As Column)(ByVal path As String) As ImportedColumns(Of T)
            Dim ic As New ImportedColumns(Of T)

            Try
                Dim xd As New XmlDocument
                ' With no resolver, Load does not fetch external DTDs or entities named in the
                ' file.
                xd.XmlResolver = Nothing
                xd.Load(path)

                ' A missing root or missing version attribute raises NullReferenceException, and
                ' non-numeric text raises a cast error. Both are caught below. A readable but
                ' different version shows FileNotSupported and returns Nothing without reaching
                ' the Catch.
                If CInt(xd.SelectSingleNode("/MelraLinReport").Attributes("version").InnerText) <> ReportFormatVersion Then
                    MessageBox.Show(LanguageRecourse.FileNotSupported, LanguageRecourse.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return Nothing
                End If

                ' File properties
                ic.Title = xd.SelectSingleNode("/MelraLinReport/Title").InnerText
                ' Example: "-1" gives True, "0" gives False, and any other integer except 0 also
                ' gives True.
                ic.Landscape = CBool(CInt(xd.SelectSingleNode("/MelraLinReport/Landscape").InnerText))
                Dim clmns As New List(Of T)
                ic.Columns = clmns

                ' Columns
                For Each xn As XmlNode In xd.SelectNodes("/MelraLinReport/Columns/*")
                    clmns.Add(CreateColumn(Of T)(xn.Attributes("fieldId").InnerText, xn.Attributes("width").InnerText))
                Next

            Catch ex As Exception
                ' Any failure discards the partly filled result, including columns already added.
                MessageBox.Show(LanguageRecourse.UnableToOpenFile + vbCrLf + vbCrLf + ex.Message, LanguageRecourse.MessageBoxError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ic = Nothing
            End Try

            Return ic

        End Function

        ''' <summary>
        ''' The column type must match T exactly, so a subclass of ContactColumn or CompanyColumn
        ''' throws NotSupportedException. The result is typed Column and is added to List(Of T)
        ''' through an implicit conversion.
        ''' </summary>
        Private Shared Function CreateColumn(Of T As Column)(ByVal fieldId As Int32, ByVal width As Int32) As Column
            If GetType(T).Equals(GetType(ContactColumn)) Then
                Return New ContactColumn(fieldId, width)
            ElseIf GetType(T).Equals(GetType(CompanyColumn)) Then
                Return New CompanyColumn(fieldId, width)
            Else
                Throw New NotSupportedException
            End If
        End Function

    End Class

End Namespace
