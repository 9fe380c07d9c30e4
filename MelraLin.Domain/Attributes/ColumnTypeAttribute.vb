' Attribute for fields that describes a display column: the type of value it holds, its starting
' width and whether it shows by default, and optionally the EntityColumns member it comes from.
' All values are set once in the constructor.
Imports MelraLin.Domain.Enums

Namespace Attributes
<AttributeUsage(AttributeTargets.Field)> _
Public Class ColumnTypeAttribute
    Inherits Attribute

    Public Sub New(ByVal columnType As Type, ByVal defaultWidth As Integer, ByVal visible As Boolean)
        Me.ColumnType = columnType
        Me.DefaultWidth = defaultWidth
        Me.Visible = visible
    End Sub

    Public Sub New(ByVal columnType As Type, ByVal defaultWidth As Integer, ByVal visible As Boolean, ByVal sourceColumn As EntityColumns)
        Me.New(columnType, defaultWidth, visible)
        Me.SourceColumn = sourceColumn
    End Sub

    Public ReadOnly Property ColumnType As Type
    ''' <summary>
    ''' Nullable, so it stays Nothing when the three-argument constructor is used.
    ''' </summary>
    Public ReadOnly Property SourceColumn As EntityColumns?
    Public ReadOnly Property Visible As Boolean
    Public ReadOnly Property DefaultWidth As Integer

End Class
End Namespace
