' Shows a drop-down of localized country names and lets callers read and set the selection by
' country code, converting through CountryHelper both ways. The list is filled and key handling
' attached only at run time; typed keys are checked by ComboboxFunctions.AutoCompleteLimitToList.
Imports MelraLin.UI.Common.CountryInfo.Helpers
Imports MelraLin.UI.Common.Helpers
Imports System.Windows.Forms
Imports System.ComponentModel

Namespace Controls.ExtendedBasis
Public Class CountryComboBox
    Inherits ComboBox

    Private CountryList As IEnumerable(Of String)

    Public Sub New()
        ' Skipped in the designer, so the design surface shows an empty combo box and does not
        ' load the country list.
        If Not (LicenseManager.UsageMode = LicenseUsageMode.Designtime) Then
            CountryList = CountryHelper.LocalizedCountryList

            AddHandler MyBase.KeyPress, AddressOf ComboboxFunctions.AutoCompleteLimitToList
            MyBase.DropDownStyle = ComboBoxStyle.DropDown

            MyBase.Items.AddRange(CountryList.ToArray)

            MyBase.AutoCompleteSource = AutoCompleteSource.ListItems
        End If

    End Sub

    Public Function GetSelectedCountryCode() As String
        Return CountryHelper.GetCodeByCountry(MyBase.GetItemText(MyBase.SelectedItem))
    End Function

    Public Sub SetCountryByCode(countryIsoCode As String)
        If countryIsoCode Is Nothing OrElse String.IsNullOrWhiteSpace(countryIsoCode) Then
            MyBase.SelectedIndex = 0
        Else
            ' If the name for the code is not among the items, IndexOf gives -1 and the selection
            ' is cleared.
            MyBase.SelectedIndex = MyBase.Items.IndexOf(CountryHelper.GetCountryByCode(countryIsoCode))
        End If
    End Sub
End Class

End Namespace
