' Compares entities by Id alone, ignoring runtime type and whether they are new, so two unsaved
' entities that both have Id 0 count as equal; Nothing on either side always yields False.
Namespace Entities

    Public Class EntityComparerer
        Implements IEqualityComparer(Of EntityBase)

        Public Overloads Function Equals(ByVal x As EntityBase, ByVal y As EntityBase) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of EntityBase).Equals
            If x Is Nothing OrElse y Is Nothing Then
                Return False
            Else
                Return x.Id = y.Id
            End If
        End Function

        ''' <summary>
        ''' Hashing is delegated to the entity's own GetHashCode, which uses the Id once it is
        ''' non-zero.
        ''' </summary>
        Public Overloads Function GetHashCode(ByVal obj As EntityBase) As Integer Implements System.Collections.Generic.IEqualityComparer(Of EntityBase).GetHashCode
            Return obj.GetHashCode()
        End Function

    End Class

End Namespace
