' Runs one Word field merge per company, taking field values from CompanyToStringConvertor. Before
' each merge it raises ProgressChanged with a percentage and a "name (index / total)" message.
Imports MelraLin.Domain
Imports MelraLin.Domain.Entities

Namespace Processors.FieldMerge
Public Class CompanyFieldMergeProcessor
    Inherits FieldMergeProcessor(Of Company)

    Public Event ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)

    Private conv As New CompanyToStringConvertor

#Region "Export"

    Public Sub Export(ents As IEnumerable(Of Domain.Entities.Company))

        ' With no companies this divides by zero, but the loop never runs, so the Double result is
        ' unused.
        Dim factor As Double = 100 / ents.Count

        Dim cnt As Integer

        For Each ent In ents

            ' The percentage is taken before the count goes up, so four companies report 0, 25, 50
            ' and 75.
            Dim progress As Integer = factor * cnt
            If progress > 100 Then progress = 100

            RaiseEvent ProgressChanged(Me, New System.ComponentModel.ProgressChangedEventArgs(progress, String.Format("{0} ({1} / {2})", ent.ToString, cnt, ents.Count)))

            Me.ExecuteFieldMerge(ent)
            cnt += 1

        Next
    End Sub

#End Region

    Protected Overrides Function ReplaceField(fieldName As String, ent As Domain.Entities.Company) As String
        Return conv.ReplaceField(fieldName, ent)
    End Function

End Class
End Namespace
