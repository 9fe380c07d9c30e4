Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Enums
Imports XPTable.Models

Namespace Controls.Tables

    ''' <summary>
    ''' Fills e-mail cells: one cell per key, an empty cell for a key that is not an e-mail's.
    ''' </summary>
    Public Class EmailTableFiller
        Implements ITableRowFiller(Of Email)

        ''' <summary>
        ''' The default e-mail gets the default icon in the image column.
        ''' </summary>
        Public Property DefaultEmail As Email

        ''' <summary>
        ''' Each call appends exactly one cell to entRow, whatever the key. If the caller calls it
        ''' once per column in column order, the cells stay aligned with the columns. A key that
        ''' belongs to another entity gets an empty Cell rather than no cell.
        ''' </summary>
        Public Sub LoadCell(ByVal ent As Email, ByRef entRow As Row, ByVal clnKey As EntityColumns) Implements ITableRowFiller(Of Email).LoadCell
            If clnKey = EntityColumns.General_Image Then
                ' With DefaultEmail Nothing, every e-mail gets the plain icon. The match is by Id,
                ' so another instance with the same Id still counts as the default. The text is
                ' empty, so the cell shows only the image.
                entRow.Cells.Add(New Cell(String.Empty, If(DefaultEmail IsNot Nothing AndAlso DefaultEmail.Id = ent.Id, My.Resources.BitmapResources.email_default, My.Resources.BitmapResources.email)))
            ElseIf clnKey = EntityColumns.Email_Id Then
                entRow.Cells.Add(New Cell(ent.Id))
            ElseIf clnKey = EntityColumns.Email_Address Then
                entRow.Cells.Add(New Cell(ent.Email))
            ElseIf clnKey = EntityColumns.Email_Description Then
                entRow.Cells.Add(New Cell(ent.Description))
            ElseIf clnKey = EntityColumns.Email_Times_Used Then
                entRow.Cells.Add(New Cell(ent.TimesUsed))
            ElseIf clnKey = EntityColumns.Email_Is_Used AndAlso ent.TimesUsed > 0 Then
                ' The link image appears only when TimesUsed is above zero. At zero the whole
                ' condition fails and the key falls to Else, so the column still receives its one,
                ' empty, cell.
                entRow.Cells.Add(New Cell(String.Empty, My.Resources.BitmapResources.link))
            Else
                entRow.Cells.Add(New Cell())
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Fills job cells; Company_ keys go to the job's company.
    ''' </summary>
    Public Class JobTableFiller
        Implements ITableRowFiller(Of Job)

        Public Sub LoadCell(ByVal ent As Job, ByRef entRow As Row, ByVal clnKey As EntityColumns) Implements ITableRowFiller(Of Job).LoadCell
            ' A Static local in an instance method lives as long as this JobTableFiller. The
            ' company filler is therefore built on the first call and reused by every later call.
            Static companyFiller As New CompanyTableFiller()
            If clnKey = EntityColumns.General_Image Then
                entRow.Cells.Add(New Cell(String.Empty, My.Resources.BitmapResources.note))
            ElseIf clnKey = EntityColumns.Job_Id Then
                entRow.Cells.Add(New Cell(ent.Id))
            ElseIf clnKey = EntityColumns.Job_Department Then
                entRow.Cells.Add(New Cell(ent.Department))
            ElseIf clnKey = EntityColumns.Job_Title Then
                entRow.Cells.Add(New Cell(ent.Title))
            ElseIf clnKey = EntityColumns.Job_Description Then
                entRow.Cells.Add(New Cell(ent.Description))
            ElseIf clnKey = EntityColumns.Job_Phone Then
                entRow.Cells.Add(New Cell(ent.Phone))
            ElseIf clnKey = EntityColumns.Job_Mobile Then
                entRow.Cells.Add(New Cell(ent.Mobile))
            ElseIf clnKey.ToString.StartsWith("Company_") And ent.Company IsNot Nothing Then
                companyFiller.LoadCell(ent.Company, entRow, clnKey)
            Else
                entRow.Cells.Add(New Cell())
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Fills picture cells; the image column shows the picture itself.
    ''' </summary>
    Public Class PictureTableFiller
        Implements ITableRowFiller(Of Picture)

        Public Sub LoadCell(ByVal ent As Picture, ByRef entRow As Row, ByVal clnKey As EntityColumns) Implements ITableRowFiller(Of Picture).LoadCell
            If clnKey = EntityColumns.General_Image Then
                ' The picture is cast to Image and defaulted with If. A Picture entity whose
                ' Picture is Nothing shows the generic picture bitmap in the image column instead.
                entRow.Cells.Add(New Cell(String.Empty, If(CType(ent.Picture, Image), My.Resources.BitmapResources.picture)))
            ElseIf clnKey = EntityColumns.Picture_Id Then
                entRow.Cells.Add(New Cell(ent.Id))
            ElseIf clnKey = EntityColumns.Picture_Name Then
                entRow.Cells.Add(New Cell(ent.Name))
            ElseIf clnKey = EntityColumns.Picture_Size Then
                ' The pixel size is shown as text; a picture of 800 by 600 shows "800 x 600".
                entRow.Cells.Add(New Cell(String.Format("{0} x {1}", ent.Size.Width, ent.Size.Height)))
            ElseIf clnKey = EntityColumns.Picture_Extension Then
                entRow.Cells.Add(New Cell(ent.Extension))
            ElseIf clnKey = EntityColumns.Picture_Times_Used Then
                entRow.Cells.Add(New Cell(ent.TimesUsed))
            ElseIf clnKey = EntityColumns.Picture_Is_Used AndAlso ent.TimesUsed > 0 Then
                ' As with e-mails, a count of zero drops to Else and leaves an empty cell, so the
                ' column keeps its cell.
                entRow.Cells.Add(New Cell(String.Empty, My.Resources.BitmapResources.link))
            Else
                entRow.Cells.Add(New Cell())
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Fills tag cells.
    ''' </summary>
    Public Class TagTableFiller
        Implements ITableRowFiller(Of Tag)

        ''' <summary>
        ''' Every tag shows the same blue tag icon. Any key other than these three yields an empty
        ''' cell.
        ''' </summary>
        Public Sub LoadCell(ByVal ent As Tag, ByRef entRow As Row, ByVal clnKey As EntityColumns) Implements ITableRowFiller(Of Tag).LoadCell
            If clnKey = EntityColumns.General_Image Then
                entRow.Cells.Add(New Cell(String.Empty, My.Resources.BitmapResources.tag_blue))
            ElseIf clnKey = EntityColumns.Tag_Id Then
                entRow.Cells.Add(New Cell(ent.Id))
            ElseIf clnKey = EntityColumns.Tag_Name Then
                entRow.Cells.Add(New Cell(ent.Name))
            Else
                entRow.Cells.Add(New Cell())
            End If
        End Sub
    End Class

End Namespace
