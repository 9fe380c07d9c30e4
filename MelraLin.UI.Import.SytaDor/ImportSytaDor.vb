' Plugs an import entry into the host through the IImport contract, taking its name, description,
' category and picture from embedded resources. Running it opens the import form modally, and
' disposes the form afterwards unless its background importer is still working.
Imports MelraLin.UI.Import.Interfaces

Public Class ImportSytaDor
    Implements IImport

    Public ReadOnly Property Name As String Implements Interfaces.IImport.Name
        Get
            Return My.Resources.LanguageRecourse.ImportTitle
        End Get
    End Property

    Public ReadOnly Property Description As String Implements Interfaces.IImport.Description
        Get
            Return My.Resources.LanguageRecourse.ImportDescription
        End Get
    End Property

    Public ReadOnly Property Category As String Implements Interfaces.IImport.Category
        Get
            Return My.Resources.LanguageRecourse.ImportCategory
        End Get
    End Property

    Public ReadOnly Property Image As System.Drawing.Image Implements Interfaces.IImport.Image
        Get
            Return My.Resources.BitmapRecourse.book_red
        End Get
    End Property

    Public Sub Import() Implements Interfaces.IImport.Import
        Dim im As New MelraLin.UI.Import.SytaDor.Forms.FrmImport
        ' ShowDialog blocks until the form closes, so the IsBusy check below runs only after the
        ' user leaves the dialog.
        im.ShowDialog()
        ' Closed while importing, the worker still updates the form, so it is left to the GC.
        If Not im.BgwImporter.IsBusy Then im.Dispose()
    End Sub
End Class
