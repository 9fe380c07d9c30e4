' Fills one cell of a Company row per call, chosen by the column key. Flag keys (comments, default
' address, default email, favorite) show an icon when the value is set and an empty cell
' otherwise, and plain keys copy a property. Keys whose enum name begins with Company_Email or
' Company_Address are forwarded to the email or address filler with the company's default email or
' address. A key matching nothing, or a forwarded key whose default is Nothing, gets an empty
' cell.
Imports MelraLin.Domain.Entities
Imports MelraLin.BLL.Extensions
Imports MelraLin.Domain.Extensions
Imports MelraLin.UI.Common.Images
Imports XPTable.Models

Namespace Controls.Tables
    Public Class CompanyTableFiller
        Implements ITableRowFiller(Of Company)

        ''' <summary>
        ''' loads one company-row into the table
        ''' </summary>
        Public Sub LoadCell(ByVal ent As Company, ByRef entRow As Row, ByVal clnKey As Domain.Enums.EntityColumns) Implements ITableRowFiller(Of Company).LoadCell
            ' Static locals in an instance method live once per CompanyTableFiller instance, so
            ' the nested fillers are created on the first call and reused for every later cell.
            Static EmailTableFiller As New EmailTableFiller()
            Static AddressTableFiller As New AddressTableFiller()
            If clnKey = Domain.Enums.EntityColumns.General_Image Then
                entRow.Cells.Add(New Cell(String.Empty, My.Resources.BitmapResources.building)) 'Icon
            ElseIf clnKey = Domain.Enums.EntityColumns.Company_Has_Comments Then
                ' Any comment that is not Nothing shows the icon, including an empty string.
                If Not ent.Comment Is Nothing Then
                    entRow.Cells.Add(New Cell(String.Empty, My.Resources.BitmapResources.comment)) 'Comments
                Else
                    entRow.Cells.Add(New Cell()) 'Comments
                End If
            ElseIf clnKey = Domain.Enums.EntityColumns.Company_Has_Address Then
                If Not ent.DefaultAddress Is Nothing Then
                    entRow.Cells.Add(New Cell(String.Empty, My.Resources.BitmapResources.map)) 'Addresses
                Else
                    entRow.Cells.Add(New Cell()) 'Addresses
                End If
            ElseIf clnKey = Domain.Enums.EntityColumns.Company_Has_Email Then
                If Not ent.DefaultEmail Is Nothing Then
                    entRow.Cells.Add(New Cell(String.Empty, My.Resources.BitmapResources.email)) 'Email
                Else
                    entRow.Cells.Add(New Cell()) 'Email
                End If
            ElseIf clnKey = Domain.Enums.EntityColumns.Company_Is_Favorite Then
                If ent.IsFavorite Then
                    entRow.Cells.Add(New Cell(String.Empty, My.Resources.BitmapResources.star)) 'IsFavorite
                Else
                    entRow.Cells.Add(New Cell()) 'IsFavorite
                End If
            ElseIf clnKey = Domain.Enums.EntityColumns.Company_Name Then
                entRow.Cells.Add(New Cell(ent.Name)) 'Company Name
            ElseIf clnKey = Domain.Enums.EntityColumns.Company_Branche Then
                entRow.Cells.Add(New Cell(ent.Branche)) 'Company Branche
            ElseIf clnKey = Domain.Enums.EntityColumns.Company_Id Then
                entRow.Cells.Add(New Cell(ent.Id)) 'Company Id
            ElseIf clnKey = Domain.Enums.EntityColumns.Company_Fax Then
                entRow.Cells.Add(New Cell(ent.Fax)) 'Company Fax
            ElseIf clnKey = Domain.Enums.EntityColumns.Company_Phone Then
                entRow.Cells.Add(New Cell(ent.Phone)) 'Company Phone
            ElseIf clnKey = Domain.Enums.EntityColumns.Company_Website Then
                entRow.Cells.Add(New Cell(ent.Website)) 'Company Website
            ElseIf clnKey = Domain.Enums.EntityColumns.Categorizable_List Then
                entRow.Cells.Add(New Cell(ent.Categories.GetColorsList)) 'Company Categories 
            ElseIf clnKey.ToString.StartsWith("Company_Email") And Not ent.DefaultEmail Is Nothing Then
                ' GetAliasFor converts the company-level key into the key passed to the email
                ' filler, which writes into this same row.
                EmailTableFiller.LoadCell(ent.DefaultEmail, entRow, clnKey.GetAliasFor)
            ElseIf clnKey.ToString.StartsWith("Company_Address") And Not ent.DefaultAddress Is Nothing Then
                AddressTableFiller.LoadCell(ent.DefaultAddress, entRow, clnKey.GetAliasFor)
            Else
                ' Adds one empty cell when no branch matches, or when no default email or address
                ' exists for a forwarded key.
                entRow.Cells.Add(New Cell())
            End If
        End Sub
    End Class
End Namespace
