Imports MelraLin.UI.Export.Interfaces
Imports DE = MelraLin.Domain.Entities
Imports MelraLin.UI.Export.Word.Processors
Imports System.ComponentModel
Imports MelraLin.UI.Common
Imports MelraLin.UI.Export.Common
Imports MelraLin.UI.Components.Forms.Dialogs

Namespace Processors.FieldMerge
    ''' <summary>
    ''' This class will be used to Export Companies by using field merge
    ''' to have a look how the nuget package will be used have a look at Word.Export project.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CompanyFieldMergeProcessor
        Inherits WordFieldMerge

        ''' <summary>
        ''' The base class is given the name of the .dotx template for company exports; the contact
        ''' processor passes its own template name.
        ''' </summary>
        Public Sub New()
            MyBase.New("MelraLin.UI.Export.Word.Processors.FieldMergeCompaniesTestConstants.dotx")
        End Sub

        ''' <summary>
        ''' This Sub will be used to Export Selected Companuies
        ''' </summary>
        ''' <param name="ents"></param>
        ''' <remarks></remarks>
        Public Overloads Sub Export(ByVal ents As IEnumerable(Of DE.Company))

            ' The new document has to exist first, because the next steps change the active Word
            ' document.
            CreateNewDocument()

            ' ents.Count walks the whole sequence on every call, here and once per loop pass, so
            ' ents must give the same items each time it is enumerated.
            CommitProgress(Languages.ProgressFormattingDocument, 1, ents.Count)

            'sets all changes that are done now to be accepted
            WordEditor.WordApplication.ActiveDocument.TrackRevisions = False

            'add a header with the Company's name
            InsertHeader(My.Resources.LanguageRecourse.CompaniesEntityTitle)

            'Make width of the Book mark as Page Width
            MarkWidth()

            'we will loop through the component
            'first first get the names we have and there existance
            Dim companyProps() As DE.Base.PropertyInfo = Nothing

            'this if to check if the component have a reference 
            '(make sure item extended from IHUI object and not generic object)
            Dim implementHUI As Boolean = False

            'loop for each company
            Dim ctr As Integer = 0
            ' companyProps stays Nothing until the first company, so only that item builds the
            ' property list; every later company is handed the same list.
            For Each cnt As DE.Company In ents
                ctr += 1
                CommitProgress(Languages.ProgressTemplatePreparingExporeter, ctr, ents.Count)

                If companyProps Is Nothing Then
                    'from the first item we will get the reflection
                    'we need to set implementHUI
                    companyProps = cnt.GetPropertyMembers(implementHUI)
                Else
                    'we will reuse the property members
                    cnt.GetPropertyMembers(companyProps, implementHUI)
                End If

            Next
            CommitProgress(Languages.ProgressLocatingBookmark, 0, 0)

            ' Quit ends this export; the caller may run it again after this returns.
            Quit()
        End Sub

        ''' <summary>
        ''' Only .dotx templates are listed. The caller treats a blank result as a cancelled choice.
        ''' </summary>
        Public Function Browse() As String
            Return DialogOperations.OpenFileDialog(String.Format("{0} | *.dotx", My.Resources.LanguageRecourse.ExportCategory), My.Resources.LanguageRecourse.ExportFieldMergeTitle)
        End Function
    End Class
End Namespace
