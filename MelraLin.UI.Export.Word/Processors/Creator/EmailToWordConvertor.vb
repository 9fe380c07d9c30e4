' Turns one email into two label/value rows, address then description, with labels taken from
' EntityHelper's localized names.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common.Helpers

Namespace Processors.Creator

Public Class EmailToWordConvertor

    Public Sub InsertPage(ByVal wdoc As Microsoft.Office.Interop.Word.Document, ByVal ent As Email, Optional ByVal extendTable As WordTable = Nothing)

        'create the data values table
        Dim wt1 As WordTable = extendTable
        ' With a caller's table the rows are only appended to it and the caller writes it;
        ' otherwise a fresh table is filled and written here.
        If wt1 Is Nothing Then
            wt1 = New WordTable
        End If

        '''''''''''''''''''''''''''
        '-------Entity empty------'
        '''''''''''''''''''''''''''

        If ent Is Nothing Then
            ' A missing email still yields both rows, holding a new Email's values.
            ent = New Email
        End If

        '''''''''''''''''''''''
        '------FILL VALUES------'
        '''''''''''''''''''''''

        wt1.wDoc = wdoc

        'basic properties'
        wt1.Values.Add(New KeyValuePair(Of String, String)(EntityHelper.GetLocalizedEntityString(Of Email, String)(Function(x) x.Email), ent.Email))
        wt1.Values.Add(New KeyValuePair(Of String, String)(EntityHelper.GetLocalizedEntityString(Of Email, String)(Function(x) x.Description), ent.Description))

        If extendTable Is Nothing Then
            'add table
            wt1.AddTableAtEnd()
        End If

    End Sub

End Class

End Namespace
