' Common base for named entities arranged in a parent–child hierarchy, holding an icon reference,
' a parent id, a name and a description. Each of those setters marks the entity dirty and raises
' PropertyChanged. The child flag and the temporary identifier sit alongside them but behave
' differently, as noted on their members.
Imports MelraLin.Domain.Extensions

Namespace Entities

    <Serializable()>
    Public MustInherit Class Group : Inherits EntityBase

#Region "Dont try this at home - Build a property from internal field, and raise events - the ugly way"

        ''' <summary>
        ''' HasChilds has no setter, so _hasChilds can change only through this Friend field.
        ''' </summary>
        Friend _iconId As Integer
        Friend _parentId As Integer
        Friend _name As String
        Friend _Description As String
        Friend _hasChilds As Boolean

#End Region

        Public Sub New()
            MyBase.New()
        End Sub

        Public ReadOnly Property HasChilds As Boolean
            Get
                Return _hasChilds
            End Get
        End Property

        Public Property IconId As Integer
            Get
                Return _iconId
            End Get
            Set(ByVal value As Integer)
                _iconId = value
                OnPropertyChanged("IconId")
            End Set
        End Property

        ''' <summary>
        ''' Unlike the other setters, this one does not call OnPropertyChanged, so changing it
        ''' neither marks the entity dirty nor raises PropertyChanged.
        ''' </summary>
        Public Property TempIdentifier As String
            Get
                Return _tempIdentifier
            End Get
            Set(value As String)
                _tempIdentifier = value
            End Set
        End Property

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
                OnPropertyChanged("Name")
            End Set
        End Property

        Public Property Description As String
            Get
                Return _Description
            End Get
            Set(ByVal value As String)
                _Description = value
                OnPropertyChanged("Description")
            End Set
        End Property

        Public Property ParentId As Integer
            Get
                Return _parentId
            End Get
            Set(ByVal value As Integer)
                _parentId = value
                OnPropertyChanged("ParentId")
            End Set
        End Property

        ''' <summary>
        ''' Returns the raw stored name, so a group with no name yields Nothing.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return _name
        End Function

        Friend _tempIdentifier As String

    End Class

End Namespace
