Imports MelraLin.Printing.Labels.Sheets
Namespace LabelPrinters
    <Serializable()>
    Public Class LabelTemplate

        ''' <summary>
        ''' Constructor, will give the label the right font immediately
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            Font = New Font("Arial", 12)
        End Sub

        Public Property LabelSheet As LabelSheet

        Public Property Font As Font

        Public Property LabelOffset As Integer

        Public Property LabelText As String

    End Class
End Namespace
