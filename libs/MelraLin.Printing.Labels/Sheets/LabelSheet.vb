Imports System.Drawing.Printing

Namespace Sheets
    ''' <summary>
    ''' One kind of label sheet: a grid of Rows by Columns labels of the same size. All lengths are
    ''' in hundredths of an inch, the unit of the print page. Serializable, as label files (.lbl)
    ''' store the chosen sheet in binary form.
    ''' </summary>
    <Serializable()>
    Public Class LabelSheet

        Public Property Name As String

        Public Property Category As String

        ''' <summary>
        ''' Width and height of one label.
        ''' </summary>
        Public Property Label As Size

        Public Property Rows As Integer

        Public Property Columns As Integer

        ''' <summary>
        ''' Space between two rows of labels.
        ''' </summary>
        Public Property LabelRowSpacing As Integer

        ''' <summary>
        ''' Space between two columns of labels.
        ''' </summary>
        Public Property LabelColumnSpacing As Integer

        ''' <summary>
        ''' Distance from the paper's edges to the first label (Left, Top); Right and Bottom are
        ''' what the sheet leaves free on the other sides.
        ''' </summary>
        Public Property Margins As New Margins(0, 0, 0, 0)

        Public Function LabelsPerSheet() As Integer
            Return Rows * Columns
        End Function

    End Class
End Namespace
