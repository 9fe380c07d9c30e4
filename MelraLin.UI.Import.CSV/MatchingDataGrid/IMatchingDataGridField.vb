' Contract for each target column in the CSV matching grid. A cell is checked with validate and
' then written into a Contact with SetValue.
Imports MelraLin.Domain.Entities

Namespace MatchingDataGrid
Public Interface IMatchingDataGridField

    Property DisplayName As String
    Property ColumnIndex As Integer

    Function validate(value As String) As Boolean
    Function ExpectedDataType() As String
    Sub SetValue(ByVal cnt As Contact, ByVal value As String)

End Interface
End Namespace
