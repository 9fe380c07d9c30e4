Imports MelraLin.UI.Printing.DymoLabels.LabelWriter.Convertors
Imports MelraLin.Domain.Entities
Namespace LabelWriter
''' <summary>
''' Contact label writer. All placeholder replacement goes to one convertor held for the writer's
''' lifetime.
''' </summary>
Public Class ContactLabelWriter
    Inherits LabelController(Of Contact)

    Private conv As New ContactToStringConvertor

    Protected Overrides Function ReplaceText(ByVal str As String, ByVal ent As Contact) As String
        Return Me.conv.ReplaceVariables(str, ent)
    End Function


End Class
End Namespace
