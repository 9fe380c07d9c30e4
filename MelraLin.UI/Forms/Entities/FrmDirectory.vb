' Edits a Directory through the shared entity form base. The constructor re-reads the group by id,
' stores it in the base Entity and hands it to the group editor control. Saving and refreshing go
' through GroupManager first, then defer to the base implementation.
Imports MelraLin.BLL.Managers
Imports MelraLin.Domain.Entities

Namespace Forms.Entities
Public Class FrmDirectory

#Region "Standard"
    Private Sub New()
    End Sub

    Public Sub New(ByVal ent As Directory)
        InitializeComponent()
        ' The passed instance is used only for its Id, so the form always edits a freshly read
        ' copy; ent must not be Nothing.
        ent = New GroupManager().GetGroup(ent.Id)
        Directory = ent

        LoadEntity()
    End Sub

#End Region

#Region "CRUD"

    Protected Overrides Function SaveEntity() As Boolean
        Dim ret As Boolean

        Dim entMgr As New GroupManager()
        entMgr.Save(Directory)

        ret = MyBase.SaveEntity()

        Return ret
    End Function

    Protected Overrides Sub RefreshEntity()
        Dim entMgr As New GroupManager
        'Handle case where someone has deleted the entity from the database
        If entMgr.Exists(Directory.Id) Then
            Directory = entMgr.GetGroup(Directory.Id)
        Else
            UnableToLoadMessage()
        End If
        ' The base refresh runs whether or not the reload succeeded, so the previously held
        ' Directory stays loaded after the message.
        MyBase.RefreshEntity()
    End Sub

    Protected Overrides Sub LoadEntity()
        'Ensure all sub controls load their entity

        CntGroupGeneralEditor.Group = Directory

        MyBase.LoadEntity()
    End Sub

#End Region

#Region "Properties"

    Public Property Directory() As Directory
        Get
            ' This is a typed view over the base Entity; it throws an InvalidCastException if
            ' Entity holds some other type.
            Return CType(Entity, Directory)
        End Get
        Set(ByVal value As Directory)
            Entity = value
        End Set
    End Property

#End Region

End Class
End Namespace
