Imports MelraLin.UI.Common.CountryInfo
Imports MelraLin.Domain.Entities

Namespace Processors.FieldMerge


Public MustInherit Class FieldMergeProcessor(Of T As EntityBase)
    Inherits BaseWordProcessor

    Public Property SourceFilePath As String
    Public Property TargetDirPath As String

#Region "Helpers"

    Protected MustOverride Function ReplaceField(ByVal fieldName As String, ByVal currObj As T) As String

#End Region

#Region "Funktioner 4 API"

    Protected Sub ExecuteFieldMerge(ByVal ent As T)

        oWord.Visible = ActivateDocuments
        ' Creates a new document based on SourceFilePath, so the template file stays unchanged.
        oWordDoc = oWord.Documents.Add(SourceFilePath, oMissing, oMissing, oMissing)

        Dim cnt As Int32
        ' A copy of the list, as deleting or typing over a field changes the document's own.
        For Each fld As Microsoft.Office.Interop.Word.Field In oWordDoc.Fields.Cast(Of Microsoft.Office.Interop.Word.Field)().ToList()

            cnt += 1

            Dim OrginList As String ' MERGEFIELD med alla parametrar
            OrginList = fld.Code.Text ' MERGEFIELD med alla parametrar

            ' prefix = MERGEFIELD
            If OrginList.StartsWith(" MERGEFIELD") Then

                ' 11 is the length of " MERGEFIELD" including Word's leading space. The name ends
                ' at the first backslash, so " MERGEFIELD COM_NAME \* MERGEFORMAT " gives
                ' COM_NAME.
                Dim fieldName, toReplace As String

                ' Check for formats "fldname" "fldname \ Mergeformat" "fldname \ Mergeformat \ allCaps"
                If OrginList.Contains("\") Then
                    Dim start = OrginList.IndexOf("\")
                    Dim length = OrginList.Length - start
                    fieldName = OrginList.Substring(11, start - 11)
                Else
                    fieldName = OrginList.Remove(0, 11).Trim
                End If

                ' Clean up Fieldname
                fieldName = fieldName.Trim()

                ' Execute fieldName replacement
                toReplace = ReplaceField(fieldName, ent)

                ' Select fld
                fld.Select()

                ' Blank or whitespace-only values delete the field; otherwise the typed text
                ' replaces it.
                If String.IsNullOrWhiteSpace(toReplace) Then
                    ' Field is invalid, remove
                    oWord.Selection.Delete()
                Else
                    oWord.Selection.TypeText(toReplace)
                End If

            End If
        Next

        ' A failed save ends the export, naming the entity; the caller shows it.
        Try
            SaveAs(IO.Path.Combine(TargetDirPath, ent.ToString))
        Catch ex As Exception
            Throw New IO.IOException(String.Format("{0}: {1}", ent.ToString, ex.Message), ex)
        End Try

        oWordDoc.Close(oFalse, oMissing, oMissing)

    End Sub


#End Region

End Class
End Namespace
