' Binds one CSV column, selected by ColumnIndex, to a typed Contact field, where T chooses how the
' cell text is checked and converted. validate tests the text with the matching TryParse, and
' SetValue converts it and hands it to the Expression delegate. Any other T makes both methods
' throw NotSupportedException.
Imports MelraLin.UI.Import.CSV.Converters
Imports MelraLin.Domain.Enums

Namespace MatchingDataGrid
Public Class CsvMatchingDataGridField(Of T)
    Implements IMatchingDataGridField

    ''' <summary>
    ''' Returns True only when the text can be read as T. A String field accepts any text, even an
    ''' empty one, so "42" passes for Integer while "4.2" and "" fail.
    ''' </summary>
    Public Function validate(ByVal value As String) As Boolean Implements IMatchingDataGridField.validate

        Dim result As Boolean = False
        Dim type As Type = GetType(T)

        If type Is GetType(Integer) Then
            Dim i As Integer = 0
            result = [Integer].TryParse(value, i)
        ElseIf type Is GetType(DateTime) Then
            Dim i As DateTime = Nothing
            ' DateTime.TryParse uses the current culture, so the same cell can pass on one machine
            ' and fail on another.
            result = DateTime.TryParse(value, i)
        ElseIf type Is GetType(Gender) Then
            Dim g As Gender = Nothing
            result = StringToGender.TryParse(value, g)
        ElseIf type Is GetType(StringToCountry) Then
            Dim c As String = Nothing
            result = StringToCountry.TryParse(value, c)
        ElseIf type Is GetType(String) Then
            result = True
        Else
            Throw New NotSupportedException()
        End If

        Return result

    End Function

    ''' <summary>
    ''' Run validate first. CInt and CDate throw on text that validate rejects, such as CInt("abc").
    ''' </summary>
    Public Sub SetValue(ByVal cnt As Domain.Entities.Contact, ByVal value As String) Implements IMatchingDataGridField.SetValue

        Dim type As Type = GetType(T)
        Dim value4Action As Object = Nothing

        If type Is GetType(Integer) Then
            value4Action = CInt(value)
        ElseIf type Is GetType(DateTime) Then
            value4Action = CDate(value)
        ElseIf type Is GetType(Gender) Then
            value4Action = StringToGender.CGender(value)
        ElseIf type Is GetType(StringToCountry) Then
            value = StringToCountry.CCountry(value)
        ElseIf type Is GetType(String) Then
        Else
            Throw New NotSupportedException()
        End If

        ' Expression must be set; it receives the original text, but a country as its code.
        Expression.Invoke(cnt, value)

    End Sub

    Public Function ExpectedDataType() As String Implements IMatchingDataGridField.ExpectedDataType
        ' Gives the full type name, such as "System.Int32" for Integer, or the converter's own
        ' type name for a country field.
        Return GetType(T).ToString
    End Function

#Region "Properties"

    Public Property DisplayName As String Implements IMatchingDataGridField.DisplayName
    Public Property ColumnIndex As Integer Implements IMatchingDataGridField.ColumnIndex
    Public Property Expression As Action(Of Domain.Entities.Contact, String)

#End Region

End Class
End Namespace
