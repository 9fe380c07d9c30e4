' Builds XPTable rows for Employee entities during the load. EmployeeTable walks Me.Entities, tags
' each row with its employee and fills one cell per ColumnMap key through EmployeeTableFiller,
' reporting the rounded running percentage. The filler renders the Job_ fields itself and passes
' Contact, Email and Address keys unchanged to the contact, email and address fillers.
Imports XPTable.Models
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums

Namespace Controls.Tables
''' <summary>
''' XPTable class to deal with Employee entities.
''' </summary>
''' <remarks></remarks>
Public Class EmployeeTable : Inherits EntityTable(Of Employee)

    ''' <summary>
    ''' Load Employee entities in background.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Overrides Sub LoadEntitiesInBackGround(ByVal percentPerEntityBase As Double, ByRef stopWatch As System.Diagnostics.Stopwatch)

        Dim rowFiller As New EmployeeTableFiller
        Dim percentPerEntity As Double

        For Each ent As Employee In Me.Entities

            Dim entRow As New Row
            entRow.Tag = ent

            For Each colmPair As KeyValuePair(Of EntityColumns, Column) In Me.ColumnMap

                ' add cells
                rowFiller.LoadCell(ent, entRow, colmPair.Key)

            Next

            Me.TableModel.Rows.Add(entRow)

            ' report progress
            percentPerEntity += percentPerEntityBase
            ' Example: a base of 10 over ten employees reports 10 through 90.
            If CInt(percentPerEntity) <> 100 Then BackGroundWorkerLoader.ReportProgress(CInt(percentPerEntity), stopWatch)

        Next

    End Sub
End Class

Public Class EmployeeTableFiller : Implements ITableRowFiller(Of Employee)

    ''' <summary>
    ''' Job_ keys are matched first, and the other keys are then routed by their leading word.
    ''' Unlike ContactTableFiller, this filler passes the key on without GetAliasFor. Address keys
    ''' use the contact's default address, so they need both Contact and its DefaultAddress.
    ''' </summary>
    Public Sub LoadCell(ByVal ent As Employee, ByRef entRow As Row, ByVal clnKey As EntityColumns) Implements ITableRowFiller(Of Employee).LoadCell

        ' subTable fillers
        Dim emailFiller As New EmailTableFiller
        ' Declared with Dim, so these fillers are created again on every LoadCell call, once per
        ' cell.
        Dim addressFiller As New AddressTableFiller
        Dim contactFiller As New ContactTableFiller

        ' load
        If clnKey = EntityColumns.General_Image Then
            ' row image
            entRow.Cells.Add(New Cell("", My.Resources.BitmapResources.user_suit_black))

        ElseIf clnKey = EntityColumns.Job_Department Then
            ' department
            entRow.Cells.Add(New Cell(ent.Department))

        ElseIf clnKey = EntityColumns.Job_Description Then
            ' description
            entRow.Cells.Add(New Cell(ent.Description))

        ElseIf clnKey = EntityColumns.Job_Title Then
            ' title
            entRow.Cells.Add(New Cell(ent.Title))

        ElseIf clnKey = EntityColumns.Job_Mobile Then
            ' mobile
            entRow.Cells.Add(New Cell(ent.Mobile))

        ElseIf clnKey = EntityColumns.Job_Phone Then
            ' phone
            entRow.Cells.Add(New Cell(ent.Phone))


        ElseIf clnKey.ToString.StartsWith("Contact") And Not ent.Contact Is Nothing Then
            ' contact detail
            contactFiller.LoadCell(ent.Contact, entRow, clnKey)

        ElseIf clnKey.ToString.StartsWith("Email") And Not ent.Email Is Nothing Then
            ' email
            emailFiller.LoadCell(ent.Email, entRow, clnKey)

        ElseIf clnKey.ToString.StartsWith("Address") And Not ent.Contact Is Nothing AndAlso Not ent.Contact.DefaultAddress Is Nothing Then
            ' address
            addressFiller.LoadCell(ent.Contact.DefaultAddress, entRow, clnKey)

        Else
            ' Unknown keys, and prefix keys whose related object is Nothing, still add one empty
            ' cell.
            entRow.Cells.Add(New Cell)
        End If

    End Sub

End Class
End Namespace
