Imports Microsoft.Office.Interop.Word
Imports System.Runtime.InteropServices

Namespace Processors

''' <summary>
''' Base for Word exports. Each instance starts its own Word application through the field
''' initializer, and the derived creators reuse that one instance and its current document.
''' </summary>
Public MustInherit Class BaseWordProcessor

#Region " Members "

    ''' <summary>
    ''' The MS Word application
    ''' </summary>
    ''' <remarks></remarks>
    Protected oWord As New Application

    ''' <summary>
    ''' A MS word document
    ''' </summary>
    ''' <remarks></remarks>
    Protected oWordDoc As Document = oWord.Documents.Add()

    ''' <summary>
    ''' for optional parameters
    ''' </summary>
    ''' <remarks></remarks>
    Protected oMissing As Object = System.Reflection.Missing.Value

    ''' <summary>
    ''' for boolean true
    ''' </summary>
    ''' <remarks></remarks>
    Protected oTrue As Object = True

    ''' <summary>
    ''' for boolean false
    ''' </summary>
    ''' <remarks></remarks>
    Protected oFalse As Object = False

#End Region

#Region " Properties "

    ''' <summary>
    ''' The contact export reads this to set Word's Visible flag, so False builds every document
    ''' without showing Word.
    ''' </summary>
    Private _ActivateDocuments As Boolean = False
    Public Property ActivateDocuments() As Boolean
        Get
            Return _ActivateDocuments
        End Get
        Set(ByVal value As Boolean)
            _ActivateDocuments = value
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Opens the WordFile
    ''' </summary>
    ''' <param name="strFileName">the path to the file you want to open</param>
    ''' <remarks>
    ''' If you need to set File options you have to open them by yourself
    ''' </remarks>
    Public Sub Open(ByVal strFileName As String)
        ' Word interop takes these optional arguments ByRef as Object, so the path and flags are
        ' boxed into locals first.
        Dim oFN As Object = strFileName
        Dim oFalse As Object = False
        Dim oReadOnly As Object = True
        ' The third argument is ReadOnly and gets False, so the file opens editable. The twelfth
        ' is Visible and gets True.
        oWordDoc = oWord.Documents.Open(oFN, _
                                        oMissing, _
                                       oFalse, _
                                       oMissing, _
                                       oMissing, _
                                       oMissing, _
                                       oMissing, _
                                       oMissing, _
                                       oMissing, _
                                       oMissing, _
                                       oMissing, _
                                       oReadOnly, _
                                       oMissing, _
                                       oMissing, _
                                       oMissing, _
                                       oMissing)
        oWordDoc.Activate()
    End Sub

    ''' <summary>
    ''' Saves the current document to a specified file name path
    ''' </summary>
    ''' <param name="strFileName">The file path to save to. If the file already exists, it is overwritten.</param>
    ''' <remarks></remarks>
    Public Sub SaveAs(ByVal strFileName As String)
        ' The path is boxed for the ByRef Object parameter. Every other argument is left to Word's
        ' defaults.
        Dim oFN As Object = strFileName
        oWordDoc.SaveAs(oFN, _
                        oMissing, _
                        oMissing, _
                        oMissing, _
                        oMissing, _
                        oMissing, _
                        oMissing, _
                        oMissing, _
                        oMissing, _
                        oMissing, _
                        oMissing, _
                        oMissing, _
                        oMissing, _
                        oMissing, _
                        oMissing, _
                        oMissing)
    End Sub

    ''' <summary>
    ''' This closes the whole Word instance, not just the current document. Both references are
    ''' cleared, so any later call on this object fails.
    ''' </summary>
    Public Sub Quit()
        oWord.Application.Quit(oMissing, oMissing, oMissing)

        '// Remove all the references. 
        oWordDoc = Nothing
        oWord = Nothing

        '// force final cleanup of all the Com Objects. 
        GC.Collect()
        ' Interop wrappers are released by finalizers. The second collection reclaims what those
        ' finalizers freed.
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' ShowDialog's result is not checked, so a cancelled dialog returns an empty string.
    ''' </summary>
    Public Function Browse() As String
        Dim fDialog = New OpenFileDialog() With {.AddExtension = True, _
                                                  .CheckPathExists = True, _
                                                  .Filter = My.Resources.LanguageRecourse.WordOpenDialogFilter}

        fDialog.ShowDialog()

        Return fDialog.FileName.Trim
    End Function

#End Region

End Class

End Namespace
