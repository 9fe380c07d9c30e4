' Adds a chosen set of tags to a batch of contacts and companies. LoadTags hands SelectedTags to
' the tag editor, and SaveTags later reads that same collection. The caller must set Entities
' before the save button runs SaveTags, which then saves each entity through its matching manager.
Imports MelraLin.Domain.Interfaces
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Managers
Imports MelraLin.UI.Common.Helpers.GuiHelper

Namespace Forms.Dialogs
Public Class FrmQuickAddTag


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        LoadTags()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Property Entities As IEnumerable(Of ITagable)
    Private Property SelectedTags As IEntityCollection(Of Tag) = New EntityCollection(Of Tag)

    Public Sub LoadTags()
        CntTagEditor.Tags = SelectedTags
    End Sub

    Public Sub SaveTags()
        Dim contactManager As New ContactManager
        Dim companyManager As New CompanyManager

        ' An unset Entities makes this loop throw, so the caller must assign it before saving.
        For Each entity As ITagable In Entities
            If TypeOf entity Is Contact Then
                ' Only tags not already on the entity are appended, so repeated saves add no
                ' duplicates. Entities that are neither Contact nor Company are skipped and not
                ' saved.
                entity.Tags.AddRange(SelectedTags.Where(Function(t As Tag) Not entity.Tags.Contains(t)).ToList())
                contactManager.Save(CType(entity, Contact))
            ElseIf TypeOf entity Is Company Then
                entity.Tags.AddRange(SelectedTags.Where(Function(t As Tag) Not entity.Tags.Contains(t)).ToList())
                companyManager.Save(CType(entity, Company))
            End If
        Next
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveTags()
        Me.Close()
    End Sub
End Class
End Namespace
