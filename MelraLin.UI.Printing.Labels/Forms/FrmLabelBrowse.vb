Imports MelraLin.Printing.Labels.Sheets
Imports MelraLin.UI.Components.ItemBrowser

Namespace Forms
    ''' <summary>
    ''' This form, easy implements the label sheet browser
    ''' </summary>
    ''' <remarks>
    ''' User should create this form and pass a list of labelsheets
    ''' </remarks>
    Public Class FrmLabelBrowse
        Inherits FrmBaseBrowser
        ''' <summary>
        ''' initialize an instance of this class
        ''' </summary>
        ''' <param name="labelSheets">The labelsheets to be browsen</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal labelSheets As IEnumerable(Of LabelSheet))
            InitializeComponent()
            LoadLabelSheets(labelSheets)
        End Sub

        ''' <summary>
        ''' load a list of labelsheets into this form
        ''' </summary>
        ''' <param name="lblsheets">The list to be loaded</param>
        ''' <remarks></remarks>
        Private Sub LoadLabelSheets(ByVal lblsheets As IEnumerable(Of LabelSheet))
            For Each sheet As LabelSheet In lblsheets
                Dim item As New BrowseItem(sheet.Name)
                item.Description = String.Format("{0}: {1} X {2} - {3}: {5} X {4} mm", My.Resources.LanguageRecourse.LabelBrowserLabel, sheet.Rows, sheet.Columns, My.Resources.LanguageRecourse.LabelBrowserLabelsize, ConvertToMm(sheet.Label.Height), ConvertToMm(sheet.Label.Width))
                item.Category = sheet.Category
                item.Tag = sheet
                item.Image = My.Resources.BitmapRecourse.tag_green
                BrowsableItems.Add(item)
            Next
        End Sub

        ''' <summary>
        ''' Due to the translation of inches to mm the accuracy must be dropped
        ''' </summary>
        ''' <param name="val">The non rounded value which you want to have in mm</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function ConvertToMm(ByVal val As Integer) As Integer
            Return CInt(val * 0.254)
        End Function

    End Class
End Namespace
