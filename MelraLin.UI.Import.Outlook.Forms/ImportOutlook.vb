Imports MelraLin.UI.Import.Interfaces

''' <summary>
''' Plug-in entry for reading the contacts of the mail client (Outlook).
''' </summary>
Public Class ImportOutlook
    Implements IImport

    ''' <summary>
    ''' The name, description, category and image all come from this library's own resources.
    ''' </summary>
    Public ReadOnly Property Name As String Implements IImport.Name
        Get
            Return My.Resources.LanguageRecourse.ImportTitle
        End Get
    End Property

    Public ReadOnly Property Description As String Implements IImport.Description
        Get
            Return My.Resources.LanguageRecourse.ImportDescription
        End Get
    End Property

    Public ReadOnly Property Category As String Implements IImport.Category
        Get
            Return My.Resources.LanguageRecourse.ImportCategory
        End Get
    End Property

    Public ReadOnly Property Image As System.Drawing.Image Implements IImport.Image
        Get
            Return My.Resources.BitmapRecourse.outlook
        End Get
    End Property

    ''' <summary>
    ''' The form does all the reading and importing. The dialog result is not checked.
    ''' </summary>
    Public Sub Import() Implements IImport.Import
        ' Using disposes the form once the modal dialog closes, however it was closed.
        Using frm As New FrmOutlookImport
            frm.ShowDialog()
        End Using
    End Sub
End Class
