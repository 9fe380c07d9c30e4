' Builds XPTable rows for Address entities during the load. AddressTable walks Me.Entities and
' creates one row per address, tagged with that address. It asks AddressTableFiller for one cell
' per ColumnMap key, in the map's order. The row whose Id matches DefaultAddress is made bold
' before it goes into TableModel. AddressTableFiller has no fields, so ContactTable and
' EmployeeTable reuse it to render the addresses of contacts and companies.
Imports XPTable.Models
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports MelraLin.UI.Common.CountryInfo.Helpers

Namespace Controls.Tables
''' <summary>
''' XPTable class to deal with Address entities.
''' </summary>
''' <remarks></remarks>
Public Class AddressTable : Inherits EntityTable(Of Address)

    ''' <summary>
    ''' Matched by Id rather than by reference, so a separately loaded copy of the same address
    ''' still gets the bold row; Nothing leaves every row in the normal font.
    ''' </summary>
    Public Property DefaultAddress As Address

    ''' <summary>
    ''' Load Address entities in background.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Overrides Sub LoadEntitiesInBackGround(ByVal percentPerEntityBase As Double, ByRef stopWatch As System.Diagnostics.Stopwatch)

        Dim rowFiller As New AddressTableFiller
        Dim percentPerEntity As Double

        For Each ent As Address In Me.Entities

            Dim entRow As New Row
            entRow.Tag = ent

            For Each colmPair As KeyValuePair(Of EntityColumns, Column) In Me.ColumnMap

                ' add cells
                rowFiller.LoadCell(ent, entRow, colmPair.Key)

            Next

            ' make font bolder, if address is it Default-one
            If DefaultAddress IsNot Nothing AndAlso DefaultAddress.Id = ent.Id Then
                ' A new RowStyle built from Control.DefaultFont is set on this row only, so the
                ' other rows keep their style.
                Dim rs As New RowStyle
                rs.Font = New Drawing.Font(Control.DefaultFont, FontStyle.Bold)

                entRow.RowStyle = rs

            End If

            Me.TableModel.Rows.Add(entRow)

            ' report progress
            percentPerEntity += percentPerEntityBase
            ' CInt rounds the running sum, which is sent along with the stopwatch, and a rounded
            ' value of exactly 100 is not reported. Example: a base of 25 over four addresses
            ' reports 25, 50 and 75 only.
            If CInt(percentPerEntity) <> 100 Then BackGroundWorkerLoader.ReportProgress(CInt(percentPerEntity), stopWatch)

        Next

    End Sub
End Class

Public Class AddressTableFiller : Implements ITableRowFiller(Of Address)

    ''' <summary>
    ''' Adds one cell for each key it recognises and none for any other key; text fields go in as
    ''' their values, and the image and in-use columns carry a bitmap with empty text.
    ''' </summary>
    Public Sub LoadCell(ByVal ent As Address, ByRef entRow As Row, ByVal clnKey As EntityColumns) Implements ITableRowFiller(Of Address).LoadCell

        ' load
        If clnKey = EntityColumns.General_Image Then
            ' row image
            entRow.Cells.Add(New Cell("", My.Resources.BitmapResources.house))

        ElseIf clnKey = EntityColumns.Address_City Then
            ' city
            entRow.Cells.Add(New Cell(ent.City))

        ElseIf clnKey = EntityColumns.Address_Country Then
            ' country
            entRow.Cells.Add(New Cell(CountryHelper.GetCountryByCode(ent.Country)))

        ElseIf clnKey = EntityColumns.Address_Id Then
            ' database-id
            entRow.Cells.Add(New Cell(ent.Id))

        ElseIf clnKey = EntityColumns.Address_Is_Used Then
            ' if the address is in use then show it by bitmap
            If ent.TimesUsed Then
                ' TimesUsed is tested as a Boolean: any non-zero count, for example 3, shows the
                ' link bitmap, while 0 leaves an empty cell.
                entRow.Cells.Add(New Cell("", My.Resources.BitmapResources.link))
            Else
                entRow.Cells.Add(New Cell)
            End If

        ElseIf clnKey = EntityColumns.Address_Number Then
            ' house number
            entRow.Cells.Add(New Cell(ent.Number))

        ElseIf clnKey = EntityColumns.Address_Postal Then
            ' postal
            entRow.Cells.Add(New Cell(ent.Postal))

        ElseIf clnKey = EntityColumns.Address_Postoffice Then
            entRow.Cells.Add(New Cell(ent.PostOffice))

        ElseIf clnKey = EntityColumns.Address_Region Then
            ' region
            entRow.Cells.Add(New Cell(ent.Region))

        ElseIf clnKey = EntityColumns.Address_Street Then
            ' street
            entRow.Cells.Add(New Cell(ent.Street))

        ElseIf clnKey = EntityColumns.Address_AdditionalInfo Then
            ' additional info
            entRow.Cells.Add(New Cell(ent.AdditionalInfo))

        ElseIf clnKey = EntityColumns.Address_Times_Used Then
            ' times used
            entRow.Cells.Add(New Cell(ent.TimesUsed))

        End If

    End Sub


End Class
End Namespace
