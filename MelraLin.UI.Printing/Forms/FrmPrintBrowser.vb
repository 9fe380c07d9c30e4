Imports MelraLin.UI.Printing.Interfaces

''' <summary>
''' Lists the given print plug-ins by category; after OK, SelectedPrint is the chosen one.
''' </summary>
Public Class FrmPrintBrowser
    Inherits Components.ItemBrowser.FrmBaseBrowser

    Public Sub New(ByVal prints As IEnumerable(Of IPrint))
        MyBase.New()
        Me.Text = My.Resources.CommonLanguage.PrintBrowserTitle
        For Each prnt As IPrint In prints
            BrowsableItems.Add(New BrowseItem(prnt.Name, prnt.Description, prnt.Category) With {.Image = prnt.Image, .Tag = prnt})
        Next
    End Sub

    Public ReadOnly Property SelectedPrint() As IPrint
        Get
            Return CType(SelectedItem.Tag, IPrint)
        End Get
    End Property

End Class
