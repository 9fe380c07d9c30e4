' Column definition for a group's list view, identified by an EntityColumns value. Its Id is kept
' equal to the field's integer value, so equality and lookup by Id follow the field. Width and the
' owning group id can be edited, and both mark the column dirty.
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Helpers

Namespace Query
    Public Class EntityColumn : Inherits EntityBase

        ''' <summary>
        ''' Width constants for callers to use; the constructors here do not apply them, so a column
        ''' built without a width has Width 0.
        ''' </summary>
        Public Const DEFAULT_COLUMN_WIDTH As Integer = 175
        Public Const IMAGE_COLUMN_WIDTH As Integer = 16

#Region "Dont try this at home - Build a property from internal field, and raise events - the ugly way"

        Friend _groupId As Integer
        Friend _width As Integer
        Friend _field As EntityColumns

#End Region

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal field As EntityColumns)
            MyBase.New()
            _field = field
            ' Id takes the enum's integer value, so a field whose value is 0 leaves the column
            ' counted as new.
            _id = field
        End Sub

        Public Sub New(ByVal field As EntityColumns, ByVal width As Integer)
            MyBase.New()
            _field = field
            _id = field
            _width = width
        End Sub

        Public Property GroupId As Integer
            Get
                Return _groupId
            End Get
            Set(ByVal value As Integer)
                _groupId = value
                OnPropertyChanged("GroupId")
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
                OnPropertyChanged("Width")
            End Set
        End Property

        Public Property Field As EntityColumns
            Get
                Return _field
            End Get
            Set(ByVal Value As EntityColumns)
                _field = Value
                ' Id is updated together with the field, so this setter never lets the two differ.
                _id = Value
                OnPropertyChanged("Field")
            End Set
        End Property


    End Class


End Namespace
