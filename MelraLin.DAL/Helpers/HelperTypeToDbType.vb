' Picks the DbType for a command parameter from the runtime type of a value. Anything unmatched
' falls back to String.
Imports System.Data

Namespace Helpers
    Public Class HelperTypeToDbType
        ''' <summary>
        ''' TypeOf on Nothing is False in every branch, so Nothing maps to DbType.String.
        ''' </summary>
        Public Function GetDbType(T As Object) As DbType
            If TypeOf T Is String Then
                Return DbType.String
            ElseIf TypeOf T Is Integer Then
                Return DbType.Int32
            ElseIf TypeOf T Is [Double] Then
                Return DbType.[Double]
            ElseIf TypeOf T Is Date Then
                Return DbType.[Date]
            ElseIf TypeOf T Is DateTime Then
                Return DbType.DateTime
            ElseIf TypeOf T Is Boolean Then
                Return DbType.Boolean
            ElseIf TypeOf T Is Byte() Then
                Return DbType.Binary
            Else
                Return DbType.[String]
            End If
        End Function
    End Class
End Namespace
