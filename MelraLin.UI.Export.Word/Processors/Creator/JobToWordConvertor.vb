' Writes one job at the end of the document in a fixed order: a job header and a table of title,
' department and description, then the job's company through CompanyToWordConvertor, then a
' contact header and a table of phone, mobile and email. Everything is built first and appended
' last, and because each piece goes to the document's end, the order of the Add calls sets the
' layout.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common.Helpers

Namespace Processors.Creator

Public Class JobToWordConvertor

    ''' <summary>
    ''' Insert page into report
    ''' </summary>
    Public Sub InsertPage(ByVal wdoc As Microsoft.Office.Interop.Word.Document, ByVal ent As Job)

        'create the data header paragraph
        Dim wp1 As New WordParagraph(wdoc, My.Resources.LanguageRecourse.DocumentCreatorJobData, 14, False)
        ' The second header joins two resource strings with one space.
        Dim wp2 As New WordParagraph(wdoc, My.Resources.LanguageRecourse.DocumentCreatorContactData & Space(1) & My.Resources.LanguageRecourse.DocumentCreatorPersonalString, 14, False)

        'create the data values table
        Dim wt1 As New WordTable
        Dim wt2 As New WordTable

        '''''''''''''''''''''''''''
        '-------Entity empty------'
        '''''''''''''''''''''''''''

        If ent Is Nothing Then
            ' A missing job is replaced by a new Job, so its Company may be Nothing when handed on
            ' below.
            ent = New Job
        End If

        '''''''''''''''''''''''
        '------FILL VALUES------'
        '''''''''''''''''''''''

        wt1.wDoc = wdoc
        wt2.wDoc = wdoc


        'basic properties'
        wt1.Values.Add(New KeyValuePair(Of String, String)(EntityHelper.GetLocalizedEntityString(Of Job, String)(Function(x) x.Title), ent.Title))
        wt1.Values.Add(New KeyValuePair(Of String, String)(EntityHelper.GetLocalizedEntityString(Of Job, String)(Function(x) x.Department), ent.Department))
        wt1.Values.Add(New KeyValuePair(Of String, String)(EntityHelper.GetLocalizedEntityString(Of Job, String)(Function(x) x.Description), ent.Description))

        'telephone properties'
        wt2.Values.Add(New KeyValuePair(Of String, String)(EntityHelper.GetLocalizedEntityString(Of Job, String)(Function(x) x.Phone), ent.Phone))
        wt2.Values.Add(New KeyValuePair(Of String, String)(EntityHelper.GetLocalizedEntityString(Of Job, String)(Function(x) x.Mobile), ent.Mobile))

        'basic properties'
        If ent.Email IsNot Nothing Then wt2.Values.Add(New KeyValuePair(Of String, String)(EntityHelper.GetLocalizedEntityString(Of Job, Email)(Function(x) x.Email), ent.Email.Email))
        ' With the line above, the email row is added either way, holding the address or Nothing,
        ' so wt2 always has three rows.
        If ent.Email Is Nothing Then wt2.Values.Add(New KeyValuePair(Of String, String)(EntityHelper.GetLocalizedEntityString(Of Job, Email)(Function(x) x.Email), Nothing))

        '''''''''''''''''''''''''''''''''''
        '-------CREATE THE HEADERS----------'
        '''''''''''''''''''''''''''''''''''

        'add first header
        wp1.AddParagraphAtEnd()

        'add basic values
        wt1.AddTableAtEnd()

        '''''''''''''''
        'Write: Company'
        '''''''''''''''
        Dim wcc = New CompanyToWordConvertor
        ' Written between the two tables because each part is appended at the document's end.
        wcc.InsertPage(wdoc, ent.Company, Nothing)

        'add second header
        wp2.AddParagraphAtEnd()

        'add basic values
        wt2.AddTableAtEnd()

    End Sub

End Class

End Namespace
