' Entities that store a single free-text comment.
Imports MelraLin.Domain.Entities

Namespace Interfaces
Public Interface ICommentable
    Property Comment() As String
End Interface
End Namespace
