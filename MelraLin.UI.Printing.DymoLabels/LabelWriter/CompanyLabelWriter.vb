' Fills a DYMO label template for one Company by passing each text node to a
' CompanyToStringConvertor, whose country lookups use the helper's current language.
Imports MelraLin.UI.Printing.DymoLabels.LabelWriter.Convertors
Imports MelraLin.Domain.Entities
Namespace LabelWriter
Public Class CompanyLabelWriter
    Inherits LabelController(Of Company)

    Private conv As New CompanyToStringConvertor With {.CountryProvider = New CountryController(CountryHelper.Language)}

    Protected Overrides Function ReplaceText(ByVal str As String, ByVal ent As Company) As String
        Return Me.conv.ReplaceVariables(str, ent)
    End Function


End Class
End Namespace
