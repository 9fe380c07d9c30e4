' Runs a field merge for each contact in order, raising ProgressChanged before each one, with
' field values supplied by a ContactToStringConvertor.
Imports MelraLin.Domain.Entities

Namespace Processors.FieldMerge

Public Class ContactFieldMergeProcessor
    Inherits FieldMergeProcessor(Of Contact)

#Region "Events"

    Public Event ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)

#End Region

#Region "Fields"

    Private conv As New ContactToStringConvertor

#End Region

#Region "Methods"

    Public Sub Export(ByVal ents As IEnumerable(Of Contact))
        ' Each contact is worth 100 / count percent; for 4 contacts progress reports 0, 25, 50,
        ' 75, so 100 is not reached inside the loop.
        Dim p As Double = 100 / ents.Count
        Dim cursor As Int32
        For Each ent In ents

            'call the progress changed event
            Dim Procent As Integer = CInt((p * cursor))
            If Procent > 100 Then Procent = 100
            RaiseEvent ProgressChanged(Me, New System.ComponentModel.ProgressChangedEventArgs(Procent, String.Format("{0} ({1} / {2})", ent.ToString, cursor, ents.Count)))

            ExecuteFieldMerge(ent)
            cursor += 1
        Next
    End Sub

    Protected Overrides Function ReplaceField(ByVal fieldName As String, ByVal ent As Contact) As String
        ' Field names are resolved entirely by conv.
        Return conv.ReplaceField(fieldName, ent)
    End Function

#End Region

End Class

End Namespace
