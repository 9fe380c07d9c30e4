Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common.Helpers

Namespace Controls
''' <summary>
''' Lists the filled-in fields of a record (and of its default address, e-mail and job) as
''' name / value rows. Only fields with a localized name (EntityLanguage, keyed by their path such
''' as "DefaultAddress_City") are shown.
''' </summary>
Public Class SummaryListview
    Inherits ListView

    ''' <summary>
    ''' Entity is walked at depth 1, so nested entities are entered down to depth 3. Example: Entity
    ''' (1), its DefaultAddress (2), an entity inside that (3); anything one level deeper is
    ''' skipped.
    ''' </summary>
    Private Const MAX_DEPTH As Integer = 3

    Public Sub New()
        View = View.Details
        FullRowSelect = True
        HeaderStyle = ColumnHeaderStyle.Nonclickable
        Columns.Add(String.Empty, 150)
        Columns.Add(String.Empty, 250)
    End Sub

    <System.ComponentModel.Browsable(False)>
    Public Property Entity As EntityBase

    ''' <summary>
    ''' Must be called after setting Entity, since setting it does not refresh the rows; Nothing
    ''' leaves the list empty.
    ''' </summary>
    Public Sub LoadSummary()
        BeginUpdate()
        Items.Clear()
        If Entity IsNot Nothing Then AddFields(Entity, String.Empty, 1)
        EndUpdate()
    End Sub

    Private Sub AddFields(ByVal obj As Object, ByVal prefix As String, ByVal depth As Integer)
        For Each prop As Reflection.PropertyInfo In obj.GetType().GetProperties()
            ' Write-only properties and indexers are skipped, because GetValue with no index
            ' arguments cannot read them.
            If Not prop.CanRead OrElse prop.GetIndexParameters().Length > 0 Then Continue For
            Dim value As Object = prop.GetValue(obj, Nothing)
            If value Is Nothing Then Continue For
            Dim path As String = prefix & prop.Name
            ' A nested entity extends the path with "_", so DefaultAddress then City gives the key
            ' "DefaultAddress_City".
            If TypeOf value Is EntityBase Then
                If depth < MAX_DEPTH Then AddFields(value, path & "_", depth + 1)
                Continue For
            End If
            ' Only strings, primitives, dates and enums are shown; lists and other objects are
            ' skipped.
            If Not (TypeOf value Is String OrElse value.GetType().IsPrimitive OrElse TypeOf value Is Date OrElse TypeOf value Is [Enum]) Then Continue For
            Dim label As String = EntityHelper.GetLocalizedEntityString(path)
            Dim text As String = If(TypeOf value Is Date, CDate(value).ToShortDateString(), If(TypeOf value Is [Enum], EnumHelper.GetLocalizedEnumString(CType(value, [Enum])), value.ToString()))
            ' A field with no localized label, blank text, or an unset Date.MinValue adds no row.
            If label Is Nothing OrElse String.IsNullOrWhiteSpace(text) OrElse (TypeOf value Is Date AndAlso CDate(value) = Date.MinValue) Then Continue For
            Items.Add(New ListViewItem(New String() {label, text}))
        Next
    End Sub

End Class
End Namespace
