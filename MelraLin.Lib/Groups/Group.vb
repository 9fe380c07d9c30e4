Namespace Groups

    ''' <summary>
    ''' Holds one melralin_groups row in memory. An m_ID of 0 marks a group that has not been saved
    ''' yet. Writes go through GroupFunctions and reads go through GroupSelections.
    ''' </summary>
    Public Class Group

        ''' <summary>
        ''' The type is set at construction and written only on insert, because saveGroup never
        ''' updates group_type.
        ''' </summary>
        Friend m_Type As GroupFunctions.groupTypes = GroupFunctions.groupTypes.Contacts
        Friend m_ID As Int32 = 0
        ''' <summary>
        ''' 0 means the group has no parent, and getParent then returns Nothing.
        ''' </summary>
        Friend m_Parent_ID As Int32 = 0
        Friend m_Child_count As Int32 = 0
        Friend m_Name As String = Nothing
        Friend m_Discription As String = Nothing

        Public Sub New(ByVal groupType As GroupFunctions.groupTypes)
            MyClass.New(groupType, Nothing, Nothing)
        End Sub

        Public Sub New(ByVal groupType As GroupFunctions.groupTypes, ByVal groupName As String)
            MyClass.New(groupType, groupName, Nothing)
        End Sub

        Public Sub New(ByVal groupType As GroupFunctions.groupTypes, ByVal groupName As String, ByVal groupDiscription As String)
            m_Type = groupType
            m_Name = groupName
            m_Discription = groupDiscription
        End Sub

        Public ReadOnly Property getId() As Int32
            Get
                Return m_ID
            End Get
        End Property

        Public ReadOnly Property getChildCount() As Int32
            Get
                Return m_Child_count
            End Get
        End Property

        Public ReadOnly Property Type() As GroupFunctions.groupTypes
            Get
                Return m_Type
            End Get
        End Property

        Public Property ParentId() As Integer
            Get
                Return m_Parent_ID
            End Get
            Set(ByVal value As Integer)
                m_Parent_ID = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = value
            End Set
        End Property

        Public Property Discription() As String
            Get
                Return m_Discription
            End Get
            Set(ByVal value As String)
                m_Discription = value
            End Set
        End Property

        ''' <summary>
        ''' Picks insert or update from Exists, then stores the id that saveGroup returns. After the
        ''' first save, this instance refers to its new row.
        ''' </summary>
        Public Function Save() As Int32

            If Not Exists() Then
                Me.m_ID = GroupFunctions.saveGroup(Me, GroupFunctions.saveTypes.Insert)
            Else
                Me.m_ID = GroupFunctions.saveGroup(Me, GroupFunctions.saveTypes.Update)
            End If

            Return Me.m_ID
        End Function

        Public Sub Delete(ByVal FailIfHasChilderen As Boolean)

            GroupFunctions.deleteGroup(Me, FailIfHasChilderen)

            ' Nothing assigned to an Int32 is 0, so the object reads as unsaved again and a later
            ' Save inserts a new row.
            Me.m_ID = Nothing
        End Sub

        Public Function Exists() As Boolean
            ' An unsaved group (id 0) skips the query; Nothing returned from a Boolean function is
            ' False.
            If Me.m_ID = Nothing Then Return Nothing
            Return GroupFunctions.existsGroup(Me.m_ID)
        End Function

        Public Function Refresh() As Group

            If Not Me.Exists Then Return Nothing

            ' Returns a freshly loaded Group and leaves this instance unchanged, or Nothing when
            ' the row no longer exists.
            Return GroupSelections.selectGroup(Me.m_ID)
        End Function

        Public Function getParent() As Group
            If Me.m_Parent_ID = Nothing Or Me.m_Parent_ID = Nothing Then Return Nothing

            Return GroupSelections.selectGroup(Me.m_Parent_ID)
        End Function

        ''' <summary>
        ''' The group's own type becomes the binding type, so members of a contact group are stored
        ''' with binding_type 0.
        ''' </summary>
        Public Sub addMember(ByVal id As Int32)

            GroupFunctions.addMember(Me.m_ID, id, Me.m_Type)

        End Sub

        Public Sub addMember(ByVal ids As List(Of Int32))

            GroupFunctions.addMember(Me.m_ID, ids, Me.m_Type)

        End Sub

        Public Sub removeMember(ByVal id As Int32)

            GroupFunctions.removeMember(Me.m_ID, id, Me.m_Type)

        End Sub

        Public Sub removeMember(ByVal ids As List(Of Int32))

            GroupFunctions.removeMember(Me.m_ID, ids, Me.m_Type)

        End Sub

        Public Function getMembersCount() As Int32

            Return GroupSelections.selectGroupMembersCount(Me.m_ID)

        End Function

        ''' <summary>
        ''' The name is the text form of a group, so a group without a name gives Nothing.
        ''' </summary>
        Public Overrides Function toString() As String

            Return Me.m_Name

        End Function

    End Class

End Namespace
