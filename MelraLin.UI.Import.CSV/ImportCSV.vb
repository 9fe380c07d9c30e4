''' <summary>
''' Contains the entry point to the Csv import
''' </summary>
''' <remarks></remarks>
Public Class ImportCSV
    Implements Import.Interfaces.IImport
    ''' <summary>
    ''' Name, Description and Category each return a string from the localized language resources,
    ''' so the text shown follows the resource culture rather than being fixed in code.
    ''' </summary>
    Public ReadOnly Property Name() As String Implements Import.Interfaces.IImport.Name
        Get
            Return My.Resources.LanguageResource.ImportTitle
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements Import.Interfaces.IImport.Description
        Get
            Return My.Resources.LanguageResource.ImportDescription
        End Get
    End Property

    Public ReadOnly Property Category() As String Implements Import.Interfaces.IImport.Category
        Get
            Return My.Resources.LanguageResource.ImportCategory
        End Get
    End Property

    Public ReadOnly Property Image() As System.Drawing.Image Implements Import.Interfaces.IImport.Image
        Get
            Return My.Resources.BitmapResource.csvIcon
        End Get
    End Property

    Public Sub Import() Implements Import.Interfaces.IImport.Import
        ' The Using block disposes the import form once ShowDialog returns; the dialog result is
        ' never read, so Import reports nothing back to its caller whatever the user chose.
        Using frmCsvImport As New Forms.FrmCsvImport
            frmCsvImport.ShowDialog()
        End Using
    End Sub
End Class
