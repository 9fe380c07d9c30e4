Imports MelraLin.Domain.Entities

Namespace Managers

    ''' <summary>
    ''' Base of every manager: each one saves, deletes, checks and reloads one kind of entity; the
    ''' list forms go through the single-entity ones.
    ''' </summary>
    Public MustInherit Class BaseManager(Of T As EntityBase)

        Public MustOverride Function Save(ByVal ent As T) As Boolean

        ''' <summary>
        ''' Saves each entity of the list in turn. Always returns True.
        ''' </summary>
        Public Overridable Function Save(ByVal ents As IEnumerable(Of T)) As Boolean
            For Each ent As T In ents.ToList
                Save(ent)
            Next
            Return True
        End Function

        Public MustOverride Sub Delete(ByVal id As Integer)

        ''' <summary>
        ''' Deletes each entity of the list by its id.
        ''' </summary>
        Public Overridable Sub Delete(ByVal ents As IEnumerable(Of T))
            For Each ent As T In ents.ToList
                Delete(ent.Id)
            Next
        End Sub

        Public MustOverride Function Exists(ByVal id As Integer) As Boolean

        ''' <summary>
        ''' The entity as it is now stored, or Nothing when it no longer exists.
        ''' </summary>
        Public MustOverride Function Refresh(ByVal ent As T) As T

    End Class

End Namespace
