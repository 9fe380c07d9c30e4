' Turns Contact entities into XPTable rows and sets up the columns they fill. During the load,
' ContactTable walks Me.Entities, tags each new row with its contact and asks ContactTableFiller
' for one cell per ColumnMap key, reporting the rounded running percentage after each row. The
' BeforeColumnAdded handler gives the full-name column SortValuesComparer and puts icons on job
' and company columns. ContactTableFiller renders the contact's own fields itself and passes the
' default email, address, job and company to the matching sub-fillers, so a contact with no job
' shows empty cells in every Contact_Job and Contact_Company column.
Imports XPTable.Models
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Common.Helpers
Imports MelraLin.Domain.Enums
Imports MelraLin.BLL.Extensions
Imports MelraLin.UI.Components.Events
Imports XPTable.Sorting
Imports MelraLin.Domain.Extensions

Namespace Controls.Tables
''' <summary>
''' XPTable class to deal with Contact entities.
''' </summary>
''' <remarks></remarks>
Public Class ContactTable : Inherits EntityTable(Of Contact)

    ''' <summary>
    ''' Load Contact entities in background.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Overrides Sub LoadEntitiesInBackGround(ByVal percentPerEntityBase As Double, ByRef stopWatch As System.Diagnostics.Stopwatch)

        ' One filler, and with it one set of Static sub-fillers, serves the whole load.
        Dim rowFiller As New ContactTableFiller
        Dim percentPerEntity As Double

        For Each ent As Contact In Me.Entities

            Dim entRow As New Row
            entRow.Tag = ent

            ' Cells are appended in ColumnMap's enumeration order, so a cell's position in the row
            ' follows its key's place in the map.
            For Each colmPair As KeyValuePair(Of EntityColumns, Column) In Me.ColumnMap

                ' add cells
                rowFiller.LoadCell(ent, entRow, colmPair.Key)

            Next

            Me.TableModel.Rows.Add(entRow)

            ' report progress
            percentPerEntity += percentPerEntityBase
            ' Example: a base of 20 over five contacts reports 20, 40, 60 and 80; the rounded 100
            ' is not reported here.
            If CInt(percentPerEntity) <> 100 Then BackGroundWorkerLoader.ReportProgress(CInt(percentPerEntity), stopWatch)

        Next

    End Sub

    ''' <summary>
    ''' Add images to the columns.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ContactTable_BeforeColumnAdded(sender As Object, e As ColumnEventArgs) Handles MyBase.BeforeColumnAdded

        ' sorting for full name
        If e.ColumnType = EntityColumns.Contact_FullName Then
            ' The filler stores Lastname in SortValue1 and Firstname in SortValue2 on each
            ' full-name cell, and this column is given SortValuesComparer as its comparer type.
            e.Column.Comparer = GetType(SortValuesComparer)
        End If

        ' images for columns
        If e.ColumnType.GetAliasFor <> EntityColumns.Zero Then
            ' Only keys whose GetAliasFor result is not Zero reach these tests, and they use
            ' Contains rather than StartsWith: Contact_Job_Email and Contact_Job_Address also
            ' contain Contact_Job and get the note icon. Both company tests set the building icon,
            ' and any other aliased key gets no icon.
            If e.ColumnType.ToString.Contains("Contact_Job") Then
                e.Column.Image = My.Resources.BitmapResources.note
            ElseIf e.ColumnType.ToString.Contains("Contact_Company_Email") Then
                e.Column.Image = My.Resources.BitmapResources.building
            ElseIf e.ColumnType.ToString.Contains("Contact_Company") Then
                e.Column.Image = My.Resources.BitmapResources.building
            End If
        End If
    End Sub

End Class

''' <summary>
''' Writes the cell for one column key of a Contact; it has no fields, only Static sub-fillers
''' inside LoadCell.
''' </summary>
Public Class ContactTableFiller : Implements ITableRowFiller(Of Contact)

    ''' <summary>
    ''' GetAliasFor translates keys for related objects (email, job, company, address) into the
    ''' sub-filler's own key. Each ElseIf checks that the related object exists; if it does not, the
    ''' chain falls to the final Else and adds an empty cell. The longer prefixes Contact_Job_Email,
    ''' Contact_Job_Address and Contact_Company_Email are tested before Contact_Job and
    ''' Contact_Company, which they start with.
    ''' </summary>
    Public Sub LoadCell(ByVal ent As Contact, ByRef entRow As Row, ByVal clnKey As EntityColumns) Implements ITableRowFiller(Of Contact).LoadCell

        ' subTable fillers
        Static emailFiller As New EmailTableFiller
        ' Static locals in an instance method live once per ContactTableFiller, so these are built
        ' on the first call and reused for every later cell from the same filler;
        ' EmployeeTableFiller creates a new ContactTableFiller on each call, so there they are
        ' rebuilt each time.
        Static addressFiller As New AddressTableFiller
        Static jobFiller As New JobTableFiller
        Static companyFiller As New CompanyTableFiller

        ' load
        If clnKey = EntityColumns.General_Image Then
            ' row image
            If String.IsNullOrWhiteSpace(ent.Firstname) And String.IsNullOrWhiteSpace(ent.Middlename) And String.IsNullOrWhiteSpace(ent.Lastname) Then
                ' And evaluates all three checks. No first, middle or last name gives the orange
                ' icon, a blank last name alone gives the plain icon, and any last name gives the
                ' green one. Example: Firstname Ann with no Lastname shows the plain user icon.
                entRow.Cells.Add(New Cell("", My.Resources.BitmapResources.user_orange))
            ElseIf String.IsNullOrWhiteSpace(ent.Lastname) Then
                entRow.Cells.Add(New Cell("", My.Resources.BitmapResources.user))
            Else
                entRow.Cells.Add(New Cell("", My.Resources.BitmapResources.user_green))
            End If

        ElseIf clnKey = EntityColumns.Contact_Gender_Image Then
            ' Gender
            If ent.Gender = Gender.Male Then
                ' Male and Female cells carry the letters M and F beside the icon; any other
                ' gender gets an empty cell with no icon.
                entRow.Cells.Add(New Cell("M", My.Resources.BitmapResources.male))
            ElseIf ent.Gender = Gender.Female Then
                entRow.Cells.Add(New Cell("F", My.Resources.BitmapResources.female))
            Else
                entRow.Cells.Add(New Cell(""))
            End If

        ElseIf clnKey = EntityColumns.Contact_Has_Comments Then
            ' has comment
            If Not ent.Comment Is Nothing Then
                ' Only a Comment of Nothing counts as absent; any other value shows the comment
                ' icon.
                entRow.Cells.Add(New Cell("", My.Resources.BitmapResources.comment))
            Else
                entRow.Cells.Add(New Cell)
            End If

        ElseIf clnKey = EntityColumns.Contact_Has_Picture Then
            ' has picture
            If Not ent.Picture Is Nothing Then
                ' Only whether Picture is Nothing decides the icon; the picture itself is not
                ' read.
                entRow.Cells.Add(New Cell("", My.Resources.BitmapResources.picture))
            Else
                entRow.Cells.Add(New Cell)
            End If

        ElseIf clnKey = EntityColumns.Contact_Has_Address Then
            ' has address
            If Not ent.DefaultAddress Is Nothing Then
                ' Only the default address decides this icon.
                entRow.Cells.Add(New Cell("", My.Resources.BitmapResources.map))
            Else
                entRow.Cells.Add(New Cell)
            End If

        ElseIf clnKey = EntityColumns.Contact_Has_Email Then
            ' has email
            If Not ent.DefaultEmail Is Nothing Then
                entRow.Cells.Add(New Cell("", My.Resources.BitmapResources.email))
            Else
                entRow.Cells.Add(New Cell)
            End If

        ElseIf clnKey = EntityColumns.Contact_Is_Favorite Then
            'is favourite
            If ent.IsFavorite Then
                entRow.Cells.Add(New Cell("", My.Resources.BitmapResources.star))
            Else
                entRow.Cells.Add(New Cell)
            End If

        ElseIf clnKey = EntityColumns.Contact_FullName Then
            ' firstname + lastname
            entRow.Cells.Add(New Cell(ent.FullName) With {.SortValue1 = ent.Lastname, .SortValue2 = ent.Firstname})

        ElseIf clnKey = EntityColumns.Contact_Gender Then
            ' gender description e.g. female
            If ent.Gender <> Gender.NA Then
                ' Gender.NA gives an empty cell instead of localized text.
                entRow.Cells.Add(New Cell(EnumHelper.GetLocalizedEnumString(ent.Gender)))
            Else
                entRow.Cells.Add(New Cell)
            End If

        ElseIf clnKey = EntityColumns.Contact_Initials Then
            ' initials
            entRow.Cells.Add(New Cell(ent.GetInitials))

        ElseIf clnKey = EntityColumns.Contact_Firstname Then
            ' firstname
            entRow.Cells.Add(New Cell(ent.Firstname))

        ElseIf clnKey = EntityColumns.Contact_Lastname Then
            ' lastname
            entRow.Cells.Add(New Cell(ent.Lastname))

        ElseIf clnKey = EntityColumns.Contact_Middlename Then
            ' middlename
            entRow.Cells.Add(New Cell(ent.Middlename))

        ElseIf clnKey = EntityColumns.Contact_Id Then
            ' database-id
            entRow.Cells.Add(New Cell(ent.Id))

        ElseIf clnKey = EntityColumns.Contact_BirthCountry Then
            ' birth country
            entRow.Cells.Add(New Cell(ent.BirthCountry))

        ElseIf clnKey = EntityColumns.Contact_BirthPlace Then
            ' birthplace
            entRow.Cells.Add(New Cell(ent.BirthPlace))

        ElseIf clnKey = EntityColumns.Contact_Title Then
            ' title 
            entRow.Cells.Add(New Cell(ent.Title))

        ElseIf clnKey = EntityColumns.Contact_Phone Then
            ' phone
            entRow.Cells.Add(New Cell(ent.Phone))

        ElseIf clnKey = EntityColumns.Contact_Mobile Then
            ' mobile
            entRow.Cells.Add(New Cell(ent.Mobile))

        ElseIf clnKey = EntityColumns.Contact_Website Then
            ' website 
            entRow.Cells.Add(New Cell(ent.Website))

        ElseIf clnKey = EntityColumns.Contact_IM Then
            ' im 
            entRow.Cells.Add(New Cell(ent.IM))

        ElseIf clnKey = EntityColumns.Contact_NIN Then
            ' national identification number
            entRow.Cells.Add(New Cell(ent.NIN))

        ElseIf clnKey = EntityColumns.Contact_BankAccount Then
            ' bank account
            entRow.Cells.Add(New Cell(ent.BankAccount))

        ElseIf clnKey = EntityColumns.Categorizable_List Then
            ' categories color
            entRow.Cells.Add(New Cell(ent.Categories.GetColorsList))

        ElseIf clnKey = EntityColumns.Contact_BirthDate Then
            ' birthdate
            If ent.BirthDate <> Nothing Then
                ' An unset birth date gives an empty cell.
                entRow.Cells.Add(New Cell(ent.BirthDate))
            Else
                entRow.Cells.Add(New Cell)
            End If

        ElseIf clnKey = EntityColumns.Contact_Anniversary Then
            ' anniversary
            If ent.Anniversary <> Nothing Then
                ' Same rule as the birth date: an unset anniversary leaves the cell empty.
                entRow.Cells.Add(New Cell(ent.Anniversary))
            Else
                entRow.Cells.Add(New Cell)
            End If

        ElseIf clnKey = EntityColumns.Contact_Age Then
            ' age
            If ent.BirthDate <> Nothing Then
                ' Age is read only when BirthDate is set; otherwise the cell stays empty.
                entRow.Cells.Add(New Cell(ent.Age))
            Else
                entRow.Cells.Add(New Cell)
            End If

        ElseIf clnKey.ToString.StartsWith("Contact_Email") And Not ent.DefaultEmail Is Nothing Then
            ' contact email
            emailFiller.LoadCell(ent.DefaultEmail, entRow, clnKey.GetAliasFor)

        ElseIf clnKey.ToString.StartsWith("Contact_Job_Email") And Not ent.DefaultJob Is Nothing AndAlso Not ent.DefaultJob.Email Is Nothing Then
            ' job email
            emailFiller.LoadCell(ent.DefaultJob.Email, entRow, clnKey.GetAliasFor)

        ElseIf clnKey.ToString.StartsWith("Contact_Job_Address") And Not ent.DefaultJob Is Nothing AndAlso Not ent.DefaultJob.Company Is Nothing _
            AndAlso Not ent.DefaultJob.Company.DefaultAddress Is Nothing Then
            ' company address
            addressFiller.LoadCell(ent.DefaultJob.Company.DefaultAddress, entRow, clnKey.GetAliasFor)

        ElseIf clnKey.ToString.StartsWith("Contact_Job") And Not ent.DefaultJob Is Nothing Then
            ' job
            jobFiller.LoadCell(ent.DefaultJob, entRow, clnKey.GetAliasFor)

        ElseIf clnKey.ToString.StartsWith("Contact_Company_Email") And Not ent.DefaultJob Is Nothing AndAlso Not ent.DefaultJob.Company Is Nothing _
            AndAlso Not ent.DefaultJob.Company.DefaultEmail Is Nothing Then
            ' company email
            emailFiller.LoadCell(ent.DefaultJob.Company.DefaultEmail, entRow, clnKey.GetAliasFor)

        ElseIf clnKey.ToString.StartsWith("Contact_Company") And Not ent.DefaultJob Is Nothing AndAlso Not ent.DefaultJob.Company Is Nothing Then
            ' companies
            companyFiller.LoadCell(ent.DefaultJob.Company, entRow, clnKey.GetAliasFor)

        ElseIf clnKey.ToString.StartsWith("Contact_Address") And Not ent.DefaultAddress Is Nothing Then
            ' contact address
            addressFiller.LoadCell(ent.DefaultAddress, entRow, clnKey.GetAliasFor)

        Else
            ' all empty cells
            entRow.Cells.Add(New Cell)
        End If

    End Sub


End Class
End Namespace
