' Turns a Company into the text of one report cell by picking the value that belongs to the
' column's field. ReportDocument calls GetValueString once for each column of each company while
' it prepares a page. It then pads or cuts the result to the column width. Fields that come from
' the default address or the default email return Nothing when that part is missing, and the base
' class prints such a cell as padding only.
Imports MelraLin.Domain.Entities
Imports MelraLin.Domain.Library.Interfaces
Imports MelraLin.UI.Common
Imports MelraLin.UI.Library
Imports MelraLin.UI.Printing.Library
Imports MelraLin.Printing.Library
Imports MelraLin.UI.Printing.Reports.Entities

Namespace Documents
Public Class CompanyReportDocument
    Inherits ReportDocument(Of Company, CompanyColumn)

    ''' <summary>
    ''' Returns Nothing when the field has no Case below or when the default address or email it
    ''' needs is missing. FormatString in the base class turns Nothing into a blank cell, so a
    ''' company without an address prints empty address cells and does not fail here.
    ''' </summary>
    Protected Overrides Function GetValueString(ByVal f As CompanyColumn, ByVal ent As Company) As String
        Dim ret As String = Nothing

        Select Case f.Field
            Case CompanyColumn.ReportFields.Brache
                ret = ent.Branche
            Case CompanyColumn.ReportFields.City
                If ent.DefaultAddress IsNot Nothing Then
                    ret = ent.DefaultAddress.City
                End If
            Case CompanyColumn.ReportFields.CompanyName
                ret = ent.Name
            Case CompanyColumn.ReportFields.Country
                If ent.DefaultAddress IsNot Nothing Then
                    ' Country prints the name that CountryHelper finds for the stored code.
                    ' Country_ISO2 prints the stored code unchanged.
                    ret = MelraLin.UI.Common.CountryInfo.Helpers.CountryHelper.GetCountryByCode(ent.DefaultAddress.Country)
                End If
            Case CompanyColumn.ReportFields.Country_ISO2
                If ent.DefaultAddress IsNot Nothing Then
                    ret = ent.DefaultAddress.Country
                End If
            Case CompanyColumn.ReportFields.Description
                ret = ent.Description
            Case CompanyColumn.ReportFields.Email
                If ent.DefaultEmail IsNot Nothing Then
                    ret = ent.DefaultEmail.Email
                End If
            Case CompanyColumn.ReportFields.Fax
                ret = ent.Fax
            Case CompanyColumn.ReportFields.Number
                If ent.DefaultAddress IsNot Nothing Then
                    ret = ent.DefaultAddress.Number
                End If
            Case CompanyColumn.ReportFields.Phone
                ret = ent.Phone
            Case CompanyColumn.ReportFields.Postal
                If ent.DefaultAddress IsNot Nothing Then
                    ret = ent.DefaultAddress.Postal
                End If
            Case CompanyColumn.ReportFields.PostOffice
                If ent.DefaultAddress IsNot Nothing Then
                    ret = ent.DefaultAddress.PostOffice
                End If
            Case CompanyColumn.ReportFields.Region
                If ent.DefaultAddress IsNot Nothing Then
                    ret = ent.DefaultAddress.Region
                End If
            Case CompanyColumn.ReportFields.Street
                If ent.DefaultAddress IsNot Nothing Then
                    ret = ent.DefaultAddress.Street
                End If
            Case CompanyColumn.ReportFields.AdditionalInfo
                If ent.DefaultAddress IsNot Nothing Then
                    ret = ent.DefaultAddress.AdditionalInfo
                End If
            Case CompanyColumn.ReportFields.Website
                ' Website, like Phone, Fax, Name and Description, is read straight from the
                ' company and can still be Nothing.
                ret = ent.Website
        End Select

        Return ret
    End Function

End Class
End Namespace
