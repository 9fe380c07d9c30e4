''' <summary>
''' Shows the open or save dialog for XML label sheet files and returns the trimmed chosen path, or
''' Nothing when the dialog ends without a file name; neither method reads or writes the file
''' itself.
''' </summary>
Public Class LabelIO
    Public Shared Function OpenLabelSheet() As String
        Dim dlg = New OpenFileDialog()
        dlg.Title = My.Resources.CommonLanguage.OpenXmlFileTitle
        dlg.Multiselect = False
        dlg.FileName = Nothing
        dlg.Filter = "*.XML|*.XML"

        dlg.ShowDialog()

        Return If(dlg.FileName.Trim() = Nothing, Nothing, dlg.FileName.Trim())
    End Function

    Public Shared Function SaveLabelSheet() As String
        Dim dlg = New SaveFileDialog()
        dlg.Title = My.Resources.CommonLanguage.SaveXmlFileTitle
        dlg.FileName = Nothing
        dlg.Filter = "*.XML|*.XML"

        dlg.ShowDialog()

        Return If(dlg.FileName.Trim() = Nothing, Nothing, dlg.FileName.Trim())
    End Function

End Class
