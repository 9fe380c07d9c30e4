Namespace Entities

    ''' <summary>
    ''' One column of a report: which field it prints (given by the derived class) and how many
    ''' characters wide it is. HeaderTextWidth is the length of the column's header text, the
    ''' smallest width the designer offers.
    ''' </summary>
    Public MustInherit Class Column

        Public Property Width As Integer

        Public Property HeaderTextWidth As Integer

        Public MustOverride Function Name() As String

        Public MustOverride Function NameLocalized() As String

        Public MustOverride Function DisplayNameLocalized() As String

        Public MustOverride Function FieldId() As Integer

        Public MustOverride Function Clone() As Column

    End Class

End Namespace
