' Binds one Contact's personal fields to the editor's controls in both directions. Assigning
' Contact raises ContactChanged, whose handler LoadContact copies the fields into the controls,
' and each control's change handler writes its value straight back into the same contact object.
' The birthday box is checked by hand in ValidateBirthday, which builds TypeValidationEventArgs
' and calls the TypeValidationCompleted handler; KeyDown, KeyUp and Validated decide when that
' happens, sharing the BirthdayEdited and GotoNextControlAfterValidation flags. The write-back
' handlers use _contact without a null check, so a contact must be assigned before the user edits.
Imports MelraLin.Domain.Entities
Imports MelraLin.UI.Components
Imports MelraLin.UI.Settings

Namespace UserControls.Edit
Public Class ContactPersonalEditor

    Public Event ContactChanged(ByVal sender As Object, ByVal e As System.EventArgs) 'Declaration of the event   

    ''' <summary>
    ''' Text of the birthday box with only its dash literals left; KeyDown compares against it so an
    ''' emptied box still gets validated and clears the date.
    ''' </summary>
    Private Const BIRTHDAY_EMPTY_VAL As String = "  -  -"
    ''' <summary>
    ''' Length of a full "dd-MM-yyyy" entry, e.g. "31-12-1990" is 10 characters; KeyUp validates
    ''' once this length is reached.
    ''' </summary>
    Private Const BIRTHDAY_FULL_LENGHT As Integer = 10
    ''' <summary>
    ''' Set by Enter in KeyDown and cleared only by the valid branch of the validation handler, so
    ''' after an invalid Enter it stays set and the next valid date still moves focus on.
    ''' </summary>
    Dim GotoNextControlAfterValidation As Boolean = False
    ''' <summary>
    ''' Set when the box text changes after LoadContact, so leaving an unchanged box does not set
    ''' the birth date again (which marks the contact dirty).
    ''' </summary>
    Dim BirthdayEdited As Boolean = False

    ''' <summary>
    ''' Wiring is skipped in design mode. The gender items are added in the order Male, Female, NA,
    ''' which CmbGender_SelectedIndexChanged relies on to map indexes 0, 1 and 2 back to the enum.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Not Me.DesignMode Then
            ' Add keypressevents for managing with autocomplete of comboboxes (title, country, nationality)
            AddHandler CmbBirthCountry.KeyPress, AddressOf MelraLin.UI.Common.Helpers.ComboboxFunctions.AutoCompleteLimitToList
            AddHandler CmbNationality.KeyPress, AddressOf MelraLin.UI.Common.Helpers.ComboboxFunctions.AutoCompleteLimitToList
            AddHandler CmbTitle.KeyPress, AddressOf MelraLin.UI.Common.Helpers.ComboboxFunctions.AutoComplete

            'UpperCase everything
            TxtInitials.CharacterCasing = CharacterCasing.Upper

            'Load Gender list
            CmbGender.Items.Add(Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Gender.Male))
            CmbGender.Items.Add(Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Gender.Female))
            CmbGender.Items.Add(Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Gender.NA))

        End If

    End Sub


    Private _contact As Contact

    ''' <summary>
    ''' The setter raises ContactChanged on every assignment, even of the same object, so
    ''' reassigning reloads all controls from the contact.
    ''' </summary>
    Public Property Contact() As Contact
        Get
            Return _contact
        End Get
        Set(ByVal value As Contact)
            _contact = value
            OnContactChanged() 'Fire the event! If property is set.
        End Set
    End Property

    Public Sub OnContactChanged()
        RaiseEvent ContactChanged(Me, New EventArgs()) 'Raise the event
    End Sub

    ''' <summary>
    ''' Setting each control's text fires that control's change handler, which writes the same value
    ''' back into the contact; the title list is filled only on the first load.
    ''' </summary>
    Public Sub LoadContact() Handles Me.ContactChanged
        If Not (_contact Is Nothing) Then
            'Personal Details
            If CmbTitle.Items.Count = 0 Then CmbTitle.Items.AddRange(Titles.Titles.ToArray)

            TxtFirstname.Text = _contact.Firstname
            TxtMiddlename.Text = _contact.Middlename
            TxtLastname.Text = _contact.Lastname
            TxtInitials.Text = _contact.Initials
            CmbTitle.Text = _contact.Title
            TxtAge.Text = _contact.Age

            TxtBirthPlace.Text = _contact.BirthPlace

            CmbBirthCountry.SetCountryByCode(_contact.BirthCountry)
            CmbNationality.SetCountryByCode(_contact.Nationality)

            TxtNin.Text = _contact.NIN
            TxtBankAccount.Text = _contact.BankAccount
            ChkIsFavorite.Checked = _contact.IsFavorite

            'Set Text based on gender
            CmbGender.Text = Common.Helpers.EnumHelper.GetLocalizedEnumString(_contact.Gender)

            ' For a Date, Nothing means the default value, so a contact whose BirthDate is the
            ' default is shown with an empty box.
            If _contact.BirthDate <> Nothing Then
                TxtBirthday.Text = _contact.BirthDate.ToString("dd-MM-yyyy")
            Else
                ' Empty, not Nothing: Mono's MaskedTextBox throws on Nothing once a mask is set.
                TxtBirthday.Text = String.Empty
            End If
            ' Must follow the text assignment above, because that assignment fires
            ' TxtBirthday_TextChanged and sets the flag to True.
            BirthdayEdited = False

        End If

    End Sub

#Region "Personal Details----------------------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Each keystroke updates the contact and refreshes the preview label from the contact's
    ''' ToString, so the label follows all three name boxes.
    ''' </summary>
    Private Sub TxtFirstname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFirstname.TextChanged
        _contact.Firstname = TxtFirstname.Text
        LblPreviewName.Text = _contact.ToString
    End Sub

    Private Sub TxtMiddlename_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMiddlename.TextChanged
        _contact.Middlename = TxtMiddlename.Text
        LblPreviewName.Text = _contact.ToString
    End Sub

    Private Sub TxtLastname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLastname.TextChanged
        _contact.Lastname = TxtLastname.Text
        LblPreviewName.Text = _contact.ToString
    End Sub

    ''' <summary>
    ''' Handles both events so a title picked from the list and a title typed freely both reach the
    ''' contact.
    ''' </summary>
    Private Sub CmbTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTitle.SelectedIndexChanged, CmbTitle.TextChanged
        _contact.Title = CmbTitle.Text
    End Sub

    Private Sub TxtInitials_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInitials.TextChanged
        _contact.Initials = TxtInitials.Text
    End Sub

    ''' <summary>
    ''' Selecting everything on focus lets typing replace the whole date instead of editing inside
    ''' the mask.
    ''' </summary>
    Private Sub TxtBirthday_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBirthday.GotFocus
        TxtBirthday.SelectAll()
    End Sub


    ''' <summary>
    ''' Emptiness is tested by removing dashes and trimming, e.g. "  -  -" becomes "" and takes the
    ''' second branch, clearing the date and setting age 0. Invalid non-empty text keeps focus in
    ''' the box and leaves the contact's date unchanged.
    ''' </summary>
    Private Sub TxtBirthday_TypeValidationCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.TypeValidationEventArgs) Handles TxtBirthday.TypeValidationCompleted
        'Not valid and not empty
        If Not e.IsValidInput And Not (String.IsNullOrEmpty(TxtBirthday.Text.Replace("-", Nothing).Trim)) Then
            'Value isnt parsed!
            Dim dateFormatInfo As System.Globalization.DateTimeFormatInfo = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat

            TlpBalloon.ToolTipTitle = My.Resources.CommonLanguage.DateControlInvalidTitle
            TlpBalloon.ToolTipIcon = ToolTipIcon.Warning
            ' The balloon is placed 50 pixels right and 50 up from the box and disappears after
            ' 5000 ms.
            TlpBalloon.Show(String.Format(My.Resources.CommonLanguage.DateControlInvalidDescription, dateFormatInfo.ShortDatePattern), TxtBirthday, 50, -50, 5000)
            TxtBirthday.Focus()
            TxtBirthday.SelectAll()

        ElseIf Not e.IsValidInput And String.IsNullOrEmpty(TxtBirthday.Text.Replace("-", Nothing).Trim) Then
            'Not valid but empty (btw, TlpBalloon.Hide(txtbirthday) didn't work)    
            _contact.BirthDate = Nothing
            TxtAge.Text = 0

        ElseIf e.ReturnValue Is Nothing Then
            'Valid but invalid type obj (should never happen!)
            _contact.BirthDate = Nothing
            TxtAge.Text = 0

        Else
            ' When called from ValidateBirthday this branch is reached only after TryParseExact
            ' accepted this same text with the same format, so the parse matches.
            _contact.BirthDate = DateTime.ParseExact(TxtBirthday.Text, "dd-MM-yyyy", Globalization.CultureInfo.InvariantCulture)
            TxtAge.Text = _contact.Age

            If GotoNextControlAfterValidation Then
                GotoNextControlAfterValidation = False
                ' Moves forward to the next tab stop, searching nested controls and wrapping
                ' around.
                Me.SelectNextControl(TxtBirthday, True, True, True, True)
            End If

        End If

    End Sub


    ''' <summary>
    ''' Enter asks for validation plus a focus move; the balloon is hidden on every key press.
    ''' </summary>
    Private Sub TxtBirthday_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBirthday.KeyDown
        'Validation occur only on TypeValidationCompleted event!
        If e.KeyCode = Keys.Enter Then
            GotoNextControlAfterValidation = True
            ValidateBirthday()
        ElseIf Me.TxtBirthday.Text = BIRTHDAY_EMPTY_VAL Then
            'It happens that when del too much chars and click on control, validatetext needs to be done manually
            ValidateBirthday()
        End If

        TlpBalloon.Hide(TxtBirthday)
    End Sub

    ''' <summary>
    ''' KeyUp sees the text after the typed character is inserted, so typing the last digit of
    ''' "31-12-1990" triggers validation at once.
    ''' </summary>
    Private Sub TxtBirthday_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBirthday.KeyUp

        'Force(ValidateText) control validation when 10 digits (ie: "12-12-1012") are written
        If TxtBirthday.Text.Length = BIRTHDAY_FULL_LENGHT Then
            ValidateBirthday()
        End If

    End Sub

    ''' <summary>
    ''' Mono's MaskedTextBox neither validates (ValidateText throws) nor raises
    ''' TypeValidationCompleted, so the date is checked here as "dd-MM-yyyy" and the handler called,
    ''' also when the box loses focus after an edit.
    ''' </summary>
    Private Sub ValidateBirthday()
        ' Cleared first so a following Validated event does not validate the same text again.
        BirthdayEdited = False
        Dim value As Date
        ' Both a completed mask and a real date are needed, e.g. "31-02-1990" fills the mask but
        ' TryParseExact fails, so valid is False and the handler shows the invalid-date balloon.
        Dim valid As Boolean = TxtBirthday.MaskCompleted AndAlso Date.TryParseExact(TxtBirthday.Text, "dd-MM-yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, value)
        ' ReturnValue carries the boxed parsed date only when valid, otherwise Nothing.
        TxtBirthday_TypeValidationCompleted(TxtBirthday, New TypeValidationEventArgs(GetType(Date), valid, If(valid, CObj(value), Nothing), Nothing))
    End Sub

    Private Sub TxtBirthday_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBirthday.TextChanged
        BirthdayEdited = True
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the box, and validates only if the text changed since the last load
    ''' or validation.
    ''' </summary>
    Private Sub TxtBirthday_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBirthday.Validated
        If BirthdayEdited Then ValidateBirthday()
    End Sub

    ''' <summary>
    ''' A SelectedIndex of -1, with nothing selected, matches no branch and leaves the contact's
    ''' gender unchanged.
    ''' </summary>
    Private Sub CmbGender_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbGender.SelectedIndexChanged
        If CmbGender.SelectedIndex = 0 Then
            _contact.Gender = Domain.Enums.Gender.Male
        ElseIf CmbGender.SelectedIndex = 1 Then
            _contact.Gender = Domain.Enums.Gender.Female
        ElseIf CmbGender.SelectedIndex = 2 Then
            _contact.Gender = Domain.Enums.Gender.NA
        End If
    End Sub
#End Region


#Region "Attributes---------------------------------------------------------------------------------------------------------"
    Private Sub ChkIsFavorite_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkIsFavorite.CheckedChanged
        _contact.IsFavorite = ChkIsFavorite.Checked
    End Sub
#End Region

#Region "Information---------------------------------------------------------------------------------------------------------"

    Private Sub TxtNin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNin.TextChanged
        _contact.NIN = TxtNin.Text
    End Sub


    ''' <summary>
    ''' Despite the name it handles SelectedIndexChanged only, so typed text that does not change
    ''' the selection does not update the stored country code.
    ''' </summary>
    Private Sub CmbNationality_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNationality.SelectedIndexChanged
        _contact.Nationality = CmbNationality.GetSelectedCountryCode
    End Sub

    Private Sub CmbBirthCountry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBirthCountry.SelectedIndexChanged
        _contact.BirthCountry = CmbBirthCountry.GetSelectedCountryCode
    End Sub

    Private Sub TxtBirthPlace_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBirthPlace.TextChanged
        _contact.BirthPlace = TxtBirthPlace.Text
    End Sub

    ''' <summary>
    ''' Like the other write-backs, this also runs when LoadContact fills the box, storing the value
    ''' the box was given.
    ''' </summary>
    Private Sub TxtBankAccount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBankAccount.TextChanged
        _contact.BankAccount = TxtBankAccount.Text
    End Sub

#End Region

End Class
End Namespace
