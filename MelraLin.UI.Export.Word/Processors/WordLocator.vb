Namespace Processors

Public Class WordLocator

    Public Sub New()
        Try
            ' Starts a Word instance through its ProgID and releases it at once (only a COM
            ' instance needs that); any failure, including an unregistered ProgID, counts as not
            ' present.
            Dim oWord As Object = CreateObject("Word.Application")
            If Runtime.InteropServices.Marshal.IsComObject(oWord) Then Runtime.InteropServices.Marshal.ReleaseComObject(oWord)
            _IsPresent = True
        Catch ex As Exception
            _IsPresent = False
            ' Shows a message box from the constructor when Word is missing.
            MessageBox.Show(My.Resources.LanguageRecourse.LocateWordNotFoundDescription, My.Resources.LanguageRecourse.LocateWordNotFoundTitile, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

#Region "Properties"

    Private _IsPresent As Boolean
    Public ReadOnly Property IsPresent() As Boolean
        Get
            Return _IsPresent
        End Get
    End Property

#End Region

End Class
End Namespace
